' Shows one employee's pending transaction rows in an editable grid and the reported rows
' read-only, and sends edits back to the server as one batch. Assigning CurrentEmployee drives
' each reload: DisplayData fetches retirement master records, fills the header fields and calls
' Search, which asks the server for the rows and lets ProcessGetDMRRecords sort each record into
' _PendingData_DataTable or _ReportedData_DataTable. Grid edits, added rows and deleted rows set
' _IsDirty, which governs the save buttons and the unsaved-changes prompts. SaveData validates the
' pending rows, packs them into one fixed-width string with a count prefix and a flag per row, and
' hands it to SaveDMRRecords. Each server request sends a command, then spins on
' Application.DoEvents until a callback clears the shared _IsProcessing or _IsSearching flag, so
' only one request is in flight at a time.
Imports SolteZa.GlobalServerCalls
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.Defaults
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORCollection
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORSystem.TELTANORNetBase.SaveCustomSettings

''' <summary>
''' A data form bound to a single employee; its grid, its two tables and its server callbacks all
''' share the form-level fields declared below.
''' </summary>
Public Class frmCARTMR87

#Region "Form Variables"
    ''' <summary>
    ''' Created in SetUpStatusStrips. Load sets Mode before that call, so DisplayMode and
    ''' DisplayStatus check this field for Nothing rather than assume it exists.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    Friend errorMsg As String

    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared by every open instance and written by the shared handler that the type constructor
    ''' registers, so a change in highlight mode reaches all instances at once.
    ''' </summary>
    Private Shared _PinkON As Boolean
    ''' <summary>
    ''' Refers to the status strip manager's progress bar panel; StartProgress and CloseProgress
    ''' show and hide it, and the close timer hides it after a short delay.
    ''' </summary>
    Private tspProgress As ToolStripProgressBar
    Private _SSNClass As New SSNClass
    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' Filled by Search from the demographic lookup. Add Row copies its gender, birth date and hire
    ''' date into each new pending row, and each copy falls back to blank when this data is missing.
    ''' </summary>
    Private _AddEmployeeData As Employee
    ''' <summary>
    ''' Written by the CurrentEmployee and ID setters; the ID getter rebuilds its value from
    ''' CurrentEmployee and Mode instead of reading this field.
    ''' </summary>
    Private _MyID As String
    Private _CallingNode As LinkNode
    Private Shared _InstanceCount As Integer = 0
    Private _MyMode As TELTANOREnumerations.DATA_FORM_MODE
    Private _IsSaved As Boolean
    ''' <summary>
    ''' Set by grid edits, Add Row and Delete Row. Cleared by Search, by a successful save, or when
    ''' the user answers No to the unsaved-changes prompt during navigation. It turns on the save
    ''' buttons and triggers the prompt in FormClosing.
    ''' </summary>
    Private _IsDirty As Boolean

    Private _MySocket As TELTANORSocketProxy

    ''' <summary>
    ''' The error text and success flag are reset at the start of each server request, filled in by
    ''' the matching callback, and read once the wait loop ends.
    ''' </summary>
    Private _DBErrorMessage As String = ""
    Private _DBErrorSuccess As Boolean = True
    Private _NumOfRecsReturned As Integer = -1

    ''' <summary>
    ''' Both tables are replaced with fresh schemas by SetupDataSetForItemRecords, so any binding
    ''' must come after that call. Pending rows carry the loaded record and an add flag; reported
    ''' rows are display-only.
    ''' </summary>
    Private _PendingData_DataTable As New DataTable
    Private _ReportedData_DataTable As New DataTable

    ''' <summary>
    ''' Chooses which table the grid is bound to. EnableDisableFields reads it to decide the button
    ''' states and the captions.
    ''' </summary>
    Private _ScreenMode As ScreenMode = ScreenMode.Pending
    ''' <summary>
    ''' Each table holds the value and display lists for the matching combo column. FormatMainGrid
    ''' adds these same column objects to the grid, and LoadDropdowns later sets their data sources.
    ''' </summary>
    Private _dtTransCode As New DataTable
    Private _TransCodeCol As New DataGridViewComboBoxColumn
    Private _dtSex As New DataTable
    Private _SexCol As New DataGridViewComboBoxColumn
    Private _dtAssign As New DataTable
    Private _AssignCol As New DataGridViewComboBoxColumn

    ''' <summary>
    ''' True while the grid's data source is being swapped, so CellValidated does not reformat dates
    ''' during the rebinding.
    ''' </summary>
    Private _InitialLoad As Boolean = False
    Private TabThroughFieldsTextChanged As Boolean
    ''' <summary>
    ''' Armed by grdMain_Dirty when the birth date or employment date column is edited;
    ''' CellValidated reformats only an armed column and then clears both flags.
    ''' </summary>
    Private _booBirthDateChange As Boolean = False
    Private _booEmpDateChange As Boolean = False

    ''' <summary>
    ''' False on CellEnter and True on CellLeave, so the date reformat in CellValidated runs only
    ''' when the user is leaving the cell.
    ''' </summary>
    Private _booCellNeedsEdited As Boolean = False

    Private WithEvents _RetMaster As New RetMaster
    ''' <summary>
    ''' Filled by RetMasterDataRcvd. Add Row and LoadEmpFields use the first entry whose status is
    ''' "A"; an empty array leaves the name fields blank.
    ''' </summary>
    Private _RetMasters As RETSYS.D_RET_MASTER()
    Private _RetMasterRecs As Collection
    ''' <summary>
    ''' _IsSearching stays True until the retirement master callback arrives, and _IsProcessing
    ''' stays True while a reply is being handled. The wait loops spin on these two flags.
    ''' </summary>
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean

#End Region

    ''' <summary>
    ''' The type constructor runs once per type, so a single shared handler keeps _PinkON current
    ''' for every instance, open or not.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

#Region "Class Properties"
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Public Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal value As LinkNode)
            _CallingNode = value
        End Set
    End Property

    Public Shared Property InstanceCount() As Integer
        Get
            Return _InstanceCount
        End Get

        Set(ByVal value As Integer)
            _InstanceCount = value
        End Set
    End Property

    ''' <summary>
    ''' The setter does more than store the value. It rebuilds _MyID and calls DisplayData, which
    ''' queries the server and rebinds the grid, so each assignment is a full reload. For example,
    ''' SSN "123456789" in AddMode gives an ID of "123456789AddMode", because an enum's ToString
    ''' returns the member name.
    ''' </summary>
    Public Property CurrentEmployee As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            _CurrentEmployee = value
            _MyID = value.SSN & Mode.ToString
            DisplayData()
        End Set
    End Property

    ''' <summary>
    ''' Any mode other than ViewMode is kept only when the link node's SecurityFlag is "W"; AddMode
    ''' with a flag of "R" becomes ViewMode. _MyLinkNode must therefore be set before a non-view
    ''' mode is assigned. The setter then refreshes the status panel and the button states.
    ''' </summary>
    Public Property Mode As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As TELTANOREnumerations.DATA_FORM_MODE)
            'reset to VIEW if user does not have the rights to change or add
            If value = TELTANOREnumerations.DATA_FORM_MODE.ViewMode OrElse _MyLinkNode.SecurityFlag = "W" Then
                'do nothing, proceed
            Else
                value = TELTANOREnumerations.DATA_FORM_MODE.ViewMode
            End If

            _MyMode = value
            DisplayMode()
            EnableDisableFields()
        End Set
    End Property

    ''' <summary>
    ''' Rebuilt on each read from the current SSN and mode, in the same form that the
    ''' CurrentEmployee setter stores. Any exception while building it yields Nothing.
    ''' </summary>
    Public Property ID As String
        Get
            Try
                Return CurrentEmployee.SSN & Mode.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As String)
            _MyID = value
        End Set
    End Property

#End Region

#Region "Form Events"
    ''' <summary>
    ''' Clears the status line as soon as the user types, so an old message such as "Save succeeded"
    ''' does not linger.
    ''' </summary>
    Private Sub frmCARTMR87_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' Clears the status line whenever the mouse moves over the form.
    ''' </summary>
    Private Sub frmCARTMR87_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        SetFormDisplayStatus(Me, "")
    End Sub

    Private Sub frmCARTMR87_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' The close timer is stopped first so it cannot tick on a form that is closing. A dirty form
    ''' asks the user: Cancel keeps the form open, Yes saves without re-reading and keeps the form
    ''' open if the save fails, and No closes and drops the edits. Window settings are saved only
    ''' when the close goes ahead.
    ''' </summary>
    Private Sub frmCARTMR87_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        tmrCloseProgress.Enabled = False
        Dim TheResult As DialogResult
        If _IsDirty Then
            TheResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            If TheResult = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            ElseIf TheResult = DialogResult.Yes Then
                If Not SaveData(False) Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If

        SaveFormSettings(Me, "")
    End Sub

    ''' <summary>
    ''' The order matters. The status strip, grid columns and drop-downs must exist before the
    ''' CurrentEmployee assignment, because its setter queries the server and binds the pending
    ''' table to the grid. Mode is set before the status strip exists, so DisplayMode skips the
    ''' panel update at that point.
    ''' </summary>
    Private Sub frmCARTMR87_Load(sender As Object, e As EventArgs) Handles Me.Load
        Mode = TELTANOREnumerations.DATA_FORM_MODE.AddMode
        SetUpStatusStrips()
        SetupIcons()
        SetupGender()
        GetRequiredFields()

        GetSettings()

        SetupDataSetForItemRecords()
        FormatMainGrid()
        LoadDropdowns()

        btnSSN.Enabled = EnableSSNBtn()

        ' Assigning the property runs DisplayData, which calls LoadEmpFields; the explicit call
        ' below runs it a second time against the data just loaded.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        LoadEmpFields()
    End Sub

    ''' <summary>
    ''' The caption is rebuilt on every paint from the link description and the district; any
    ''' failure is ignored so painting can go on.
    ''' </summary>
    Private Sub frmCARTMR87_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            SetupFormCaption(Me, Description(), GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmCARTMR87_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        BringToFront()

    End Sub

#End Region

#Region "Window Menu Events"
    ''' <summary>
    ''' These window-menu handlers pass a fresh Employee built from the current structure to
    ''' EmployeeLoader, which acts on this employee's data forms or on those of every other
    ''' employee.
    ''' </summary>
    Private Sub tsmShowThis_Click(sender As Object, e As EventArgs) Handles tsmShowThis.Click
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(sender As Object, e As EventArgs) Handles tsmShowOthers.Click
        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpThis_Click(sender As Object, e As EventArgs) Handles tsmCloseEmpThis.Click
        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpOthers_Click(sender As Object, e As EventArgs) Handles tsmCloseEmpOthers.Click
        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeThis_Click(sender As Object, e As EventArgs) Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeOthers_Click(sender As Object, e As EventArgs) Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub
#End Region

#Region "Timer Events"
    ''' <summary>
    ''' CloseProgress starts this timer, so the progress bar stays visible until the first tick
    ''' hides it; the timer then turns itself off.
    ''' </summary>
    Private Sub tmrCloseProgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCloseProgress.Tick
        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub

#End Region

#Region "Toolbar Events"
    ''' <summary>
    ''' Toggles between the two tables. Reported mode makes the whole grid read-only and shows
    ''' Batch, which only the reported table contains. Pending mode makes the grid editable again
    ''' but keeps Created, Reported and Audit read-only. _InitialLoad is held True during the swap
    ''' so CellValidated ignores the rebinding, and errors are swallowed so the flag is always
    ''' reset.
    ''' </summary>
    Private Sub tsbReported_Click(sender As Object, e As EventArgs) Handles tsmReported.Click, tsbReported.Click
        Try
            _InitialLoad = True

            If _ScreenMode = ScreenMode.Pending Then
                _ScreenMode = ScreenMode.Reported

                _GridBindingSource.DataSource = _ReportedData_DataTable
                grdMain.DataSource = _ReportedData_DataTable
                grdMain.ReadOnly = True

                grdMain.Columns("Batch").Visible = True
            Else
                _ScreenMode = ScreenMode.Pending

                _GridBindingSource.DataSource = _PendingData_DataTable
                grdMain.DataSource = _PendingData_DataTable
                grdMain.ReadOnly = False
                grdMain.Columns("Created").ReadOnly = True
                grdMain.Columns("Reported").ReadOnly = True
                grdMain.Columns("Audit").ReadOnly = True

                grdMain.Columns("Batch").Visible = False
            End If

        Catch ex As Exception

        End Try

        _InitialLoad = False

        Call EnableDisableFields()
    End Sub

    Private Sub tsbLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLast.Click, tsbLast.Click
        ShowLastEmployee()
    End Sub

    Private Sub tsbFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmFirst.Click, tsbFirst.Click
        ShowFirstEmployee()
    End Sub

    Private Sub tsbNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNext.Click, tsbNext.Click
        ShowNextEmployee()
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrevious.Click, tsbPrevious.Click
        ShowPreviousEmployee()
    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrintScreen.Click, tsbPrintScreen.Click
        DisplayStatus(String.Empty)
        TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' Saves and then re-reads from the server, so the grid shows the stored state, including
    ''' server-filled fields.
    ''' </summary>
    Private Sub tsmSaveAndStay_Click(sender As System.Object, e As System.EventArgs) Handles tsmSaveAndStay.Click, tsbSaveAndStay.Click
        SaveData(True)
    End Sub

    ''' <summary>
    ''' Closes only after a successful save. A successful save clears _IsDirty, so FormClosing does
    ''' not prompt again.
    ''' </summary>
    Private Sub tsmSaveAndReturn_Click(sender As System.Object, e As System.EventArgs) Handles tsmSaveAndReturn.Click, tsbSaveAndReturn.Click
        If SaveData(False) Then Me.Close()
    End Sub

    Private Sub tsmClose_Click(sender As System.Object, e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        Me.Close()
    End Sub


#End Region

#Region "ToolStrip"
    ''' <summary>
    ''' A wait cursor doubles as a re-entry guard, so a second click while a row is being built is
    ''' ignored. The new row takes its names from the first active retirement master record and its
    ''' gender and dates from the demographic data. Each of those lookups is in its own Try, so a
    ''' missing value leaves only that cell blank.
    ''' </summary>
    Private Sub tsbAddRow_Click(sender As Object, e As EventArgs) Handles tsbAddRow.Click, tsmAddRow.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor

            Dim drItem As DataRow = _PendingData_DataTable.NewRow
            drItem("TransCode") = ""
            drItem("LastName") = ""
            drItem("FirstName") = ""
            drItem("MiddleInit") = ""

            ' _RetMasters comes from GetRetMaster; if no record has status "A", the three name
            ' cells keep the empty strings set above.
            For Each RetMast As RETSYS.D_RET_MASTER In _RetMasters
                If RetMast.DrmStatus = "A" Then
                    drItem("LastName") = RetMast.DrmLastName.Trim()
                    drItem("FirstName") = RetMast.DrmFirstName.Trim()
                    drItem("MiddleInit") = RetMast.DrmMidInit.Trim()

                    Exit For
                End If
            Next

            Try
                drItem("Sex") = _AddEmployeeData.PPPerpayData.Sex.Trim
            Catch ex As Exception
                drItem("Sex") = ""
            End Try

            Try
                drItem("Birth") = getMMDDYYYYDateFromDate(_AddEmployeeData.PPPerpayData.BirthDate)
            Catch ex As Exception
                drItem("Birth") = ""
            End Try

            Try
                drItem("EmpDate") = getMMDDYYYYDateFromDate(_AddEmployeeData.PPPerpayData.HireDate)
            Catch ex As Exception
                drItem("EmpDate") = ""
            End Try

            drItem("Assign") = ""

            drItem("Created") = ""
            drItem("Reported") = ""
            drItem("Audit") = ""

            ' "Y" tells SaveData to build a new record for this row and flag it as an add; rows
            ' loaded from the server carry "N" and a stored Record instead.
            drItem("AddNew") = "Y"

            _PendingData_DataTable.Rows.Add(drItem)
            grdMain.GoToRow(grdMain.RowCount - 1)

        Catch ex As Exception

        Finally
            ' The Finally block runs even when building the row fails, so the cursor is always
            ' restored and the form is marked dirty in every case.
            Me.Cursor = Cursors.Default

            _IsDirty = True
            EnableDisableFields()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same wait-cursor guard as Add Row. The Finally block marks the form dirty and
    ''' refreshes the buttons even when no row matched.
    ''' </summary>
    Private Sub tsbDeleteRow_Click(sender As Object, e As EventArgs) Handles tsbDeleteRow.Click, tsmDeleteRow.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor

            Try
                Dim intI As Integer = 0
                ' The table row bound to the grid's current row is the one deleted, whatever the
                ' grid's sort order. Delete removes an added row at once; a loaded row is only
                ' marked deleted and drops out at the AcceptChanges in SaveData.
                For Each drRec As DataRow In _PendingData_DataTable.Rows
                    If drRec Is CType(grdMain.Rows(grdMain.GetCurrentRow).DataBoundItem, DataRowView).Row Then
                        drRec.Delete()
                        Exit For
                    End If

                    intI = intI + 1
                Next
            Catch ex As Exception

            End Try

        Catch ex As Exception

        Finally
            _IsDirty = True

            Me.Cursor = Cursors.Default

            EnableDisableFields()
        End Try
    End Sub

#End Region

#Region "Grid Events"
    ''' <summary>
    ''' After the user leaves an edited Birth (column 6) or EmpDate (column 7) cell, the typed text
    ''' goes through CovertValueToDate and is rewritten by getMMDDYYYYDateFromDate. Text that cannot
    ''' be read as a date becomes blank. Both flags are cleared on every validation, so an edit is
    ''' reformatted at most once.
    ''' </summary>
    Private Sub grdMain_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles grdMain.CellValidated
        If _InitialLoad = False Then
            If _booCellNeedsEdited = True Then
                ' Column 6 is Birth and column 7 is EmpDate, matching the CBirth and CEmpDate
                ' constants and the order set in FormatMainGrid.
                If e.ColumnIndex = 6 AndAlso _booBirthDateChange = True Then
                    Try
                        Dim strTemp As String = CStr(grdMain.Rows(e.RowIndex).Cells(grdMain.Columns(6).Index).Value)
                        If strTemp <> Nothing Then
                            strTemp = CovertValueToDate(strTemp)
                            If strTemp.Trim <> "" Then
                                grdMain.SetCellValue(6, e.RowIndex, getMMDDYYYYDateFromDate(CDate(strTemp)))
                            Else
                                grdMain.SetCellValue(6, e.RowIndex, "")
                            End If
                        End If
                    Catch ex As Exception
                        grdMain.SetCellValue(6, e.RowIndex, "")
                    End Try
                End If
                _booBirthDateChange = False

                If e.ColumnIndex = 7 AndAlso _booEmpDateChange = True Then
                    Try
                        Dim strTemp As String = CStr(grdMain.Rows(e.RowIndex).Cells(grdMain.Columns(7).Index).Value)
                        If strTemp <> Nothing Then
                            strTemp = CovertValueToDate(strTemp)
                            If strTemp.Trim <> "" Then
                                grdMain.SetCellValue(7, e.RowIndex, getMMDDYYYYDateFromDate(CDate(strTemp)))
                            Else
                                grdMain.SetCellValue(7, e.RowIndex, "")
                            End If
                        End If
                    Catch ex As Exception
                        grdMain.SetCellValue(7, e.RowIndex, "")
                    End Try
                End If
                _booEmpDateChange = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entering a cell disarms the reformat, so CellValidated does not act while focus first lands
    ''' in a cell.
    ''' </summary>
    Private Sub grdMain_CellEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMain.CellEnter
        _booCellNeedsEdited = False
    End Sub

    Private Sub grdMain_CellLeave(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMain.CellLeave
        _booCellNeedsEdited = True
    End Sub

    ''' <summary>
    ''' An edit in any editable column (1 through 8) marks the form dirty. Edits in the two date
    ''' columns also arm the reformat in CellValidated. Columns 0 and 9 to 11 are read-only, so they
    ''' are not checked.
    ''' </summary>
    Private Sub grdMain_Dirty(ByVal Reason As String) Handles grdMain.Dirty
        Try
            If grdMain.GetCurrentColumn = 1 Then
                _IsDirty = True
            End If
            If grdMain.GetCurrentColumn = 2 Then
                _IsDirty = True
            End If

            If grdMain.GetCurrentColumn = 3 Then
                _IsDirty = True
            End If

            If grdMain.GetCurrentColumn = 4 Then
                _IsDirty = True
            End If

            If grdMain.GetCurrentColumn = 5 Then
                _IsDirty = True
            End If

            If grdMain.GetCurrentColumn = 8 Then
                _IsDirty = True
            End If

            If grdMain.GetCurrentColumn = 6 Then '6
                _booBirthDateChange = True
                _IsDirty = True
            End If

            If grdMain.GetCurrentColumn = 7 Then '7
                _booEmpDateChange = True
                _IsDirty = True
            End If
        Catch ex As Exception

        End Try

        EnableDisableFields()
    End Sub


#End Region

#Region "Handle Pink Mode Change"
    ''' <summary>
    ''' Registered in the type constructor; the argument is stored in the shared flag, so every
    ''' instance sees the new mode.
    ''' </summary>
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub
#End Region

#Region "Supporting Methods"

    ''' <summary>
    ''' Accepts three input shapes and returns a short date string, or an empty string. Text with
    ''' "/" must pass IsDate, for example "3/15/1985". Six digits are read as month, day and
    ''' two-digit year, with the year expanded by getFullYear. Eight digits are read as month, day
    ''' and four-digit year, so "03151985" becomes 15 March 1985. An impossible value such as
    ''' "13401985" makes the DateTime constructor throw, and any other length returns "".
    ''' </summary>
    Private Function CovertValueToDate(pString As String) As String
        If InStr(pString, "/") > 0 Then
            Try
                If IsDate(pString) Then
                    Return CDate(pString).ToString("d")
                Else
                    Return ""
                End If
            Catch ex As Exception
                Return ""
            End Try
        ElseIf pString.Length = 6 Then
            Dim DateString As DateTime = Nothing

            Try
                DateString = New DateTime(CInt(getFullYear(pString.Substring(4, 2))), CInt(pString.Substring(0, 2)), CInt(pString.Substring(2, 2)))
            Catch ex As Exception
                Return ""
            End Try

            Return DateString.ToString("d")
        ElseIf pString.Length = 8 Then
            Dim DateString As DateTime = Nothing

            Try
                DateString = New DateTime(CInt(pString.Substring(4, 4)), CInt(pString.Substring(0, 2)), CInt(pString.Substring(2, 2)))
            Catch ex As Exception
                Return ""
            End Try

            Return DateString.ToString("d")
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Lets the manager build its panels, then rebuilds the upper strip so that a new bold
    ''' "EmployeePanel" label comes first, followed by the message, progress and mode panels. The
    ''' name matters because DisplayEmployeeName looks the label up by it. A failure is swallowed
    ''' and leaves whatever items were added so far.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.StatusAndProgress, Mode)

        ' ******
        ' ****** The method above claims we have a Free Slot for a custom drop down
        ' ****** we'll use that claim here.... 
        ' ******
        ' ****** change the existing established progress bar elements, so that
        ' ****** they don't hug the Custom Panel....adjust accordingly
        ' ******
        Try


            Dim userPanel As ToolStripItem = _SSManager.MessagePanel
            Dim ProgressPanel As ToolStripItem = _SSManager.ProgressbarPanel
            Dim modePanel As ToolStripItem = _SSManager.DataAccessModePanel

            Dim newItem As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add(String.Empty) 'Sets the free slot in the StatusStrip.
            TryCast(newItem, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(newItem, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            newItem.DisplayStyle = ToolStripItemDisplayStyle.Text
            newItem.Name = "EmployeePanel"
            newItem.AutoSize = True
            newItem.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            newItem.Text = "Employee Name"

            'Now we want to add our custom item into the Status Strip. 
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(newItem)
            _SSManager.UpperStatusStrip.Items.Add(userPanel)
            _SSManager.UpperStatusStrip.Items.Add(ProgressPanel)
            _SSManager.UpperStatusStrip.Items.Add(modePanel)
        Catch ex As Exception

        End Try

        ' The bar starts hidden as a marquee. StartProgress shows it, and CloseProgress switches
        ' it to blocks so its value can show completion.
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

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub

    ''' <summary>
    ''' Resets the value while the bar is in block style and then returns to marquee before showing
    ''' it, so each new operation starts from an empty bar.
    ''' </summary>
    Private Sub StartProgress()
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True
    End Sub

    ''' <summary>
    ''' Switches to block style, fills the bar to 100 unless Peg is False, and leaves the hiding to
    ''' the timer. If any step throws, the bar is hidden at once and the timer stopped.
    ''' </summary>
    Private Sub CloseProgress(Optional Peg As Boolean = True)
        Try
            tspProgress.Style = ProgressBarStyle.Blocks
            If Peg Then tspProgress.Value = 100
            tmrCloseProgress.Enabled = True
        Catch ex As Exception
            tspProgress.Visible = False
            tmrCloseProgress.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Builds the three combo-column sources. The transaction-code list must match the codes
    ''' ValidateData accepts, and a leading blank row lets a new row start empty. Gender comes from
    ''' the security manager's valid-entries table. Columns are added with no existence check, so
    ''' this runs once per form, and each block has its own Try so one failure leaves the others
    ''' intact.
    ''' </summary>
    Private Sub LoadDropdowns()
        ' ---TransCode
        Try
            With _dtTransCode
                .Clear()

                .Columns.Add("No", Type.GetType("System.String"))
                .Columns.Add("Display", Type.GetType("System.String"))

                Dim drItem As DataRow = .NewRow
                drItem("No") = ""
                drItem("Display") = ""
                .Rows.Add(drItem)

                drItem = .NewRow
                drItem("No") = "01"
                drItem("Display") = "01"
                .Rows.Add(drItem)

                drItem = .NewRow
                drItem("No") = "02"
                drItem("Display") = "02"
                .Rows.Add(drItem)

                drItem = .NewRow
                drItem("No") = "11"
                drItem("Display") = "11"
                .Rows.Add(drItem)

                drItem = .NewRow
                drItem("No") = "50"
                drItem("Display") = "50"
                .Rows.Add(drItem)

                drItem = .NewRow
                drItem("No") = "61"
                drItem("Display") = "61"
                .Rows.Add(drItem)

                drItem = .NewRow
                drItem("No") = "62"
                drItem("Display") = "62"
                .Rows.Add(drItem)

                drItem = .NewRow
                drItem("No") = "81"
                drItem("Display") = "81"
                .Rows.Add(drItem)
            End With

            With _TransCodeCol
                .DataSource = _dtTransCode
                .ValueMember = "No"
                .DisplayMember = "Display"

            End With
        Catch ex As Exception

        End Try


        ' ---SEX
        Try
            With _SexCol
                .DataSource = UserSecurityManager.USERSEC_HRGENDER.ValidEntriesDatatable
                .ValueMember = "Value"
                .DisplayMember = "Description"
            End With
        Catch ex As Exception

        End Try


        ' ---Assign
        Try
            With _dtAssign
                .Clear()

                .Columns.Add("No", Type.GetType("System.String"))
                .Columns.Add("Display", Type.GetType("System.String"))

                Dim drItem As DataRow = .NewRow
                drItem("No") = ""
                drItem("Display") = ""
                .Rows.Add(drItem)

                drItem = .NewRow
                drItem("No") = "F"
                drItem("Display") = "Full Time"
                .Rows.Add(drItem)

                drItem = .NewRow
                drItem("No") = "P"
                drItem("Display") = "Part Time"
                .Rows.Add(drItem)

                drItem = .NewRow
                drItem("No") = "S"
                drItem("Display") = "Substitute"
                .Rows.Add(drItem)
            End With

            With _AssignCol
                .DataSource = _dtAssign
                .ValueMember = "No"
                .DisplayMember = "Display"

            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' AutoGenerateColumns is off, so the grid shows only these twelve columns, each bound by
    ''' DataPropertyName to a table column of the same name. The order they are added sets their
    ''' indexes, which the C-prefixed constants and the literal indexes in grdMain_Dirty and
    ''' CellValidated depend on.
    ''' </summary>
    Private Sub FormatMainGrid()
        With grdMain
            .AutoGenerateColumns = False

            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing


            ' ---Batch
            .Columns.Add("Batch", "Batch")
            ' Batch exists only in the reported table, so it starts hidden and is shown only in
            ' reported mode.
            .Columns("Batch").HeaderText = "Batch"
            .Columns("Batch").Width = 50
            .Columns("Batch").ReadOnly = True
            .Columns("Batch").Visible = False
            .Columns("Batch").SortMode = DataGridViewColumnSortMode.Automatic
            .Columns("Batch").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Batch").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Batch").DataPropertyName = "Batch"


            ' ---TransCode
            .Columns.Add(_TransCodeCol)
            .Columns(1).Name = "TransCode"
            .Columns(1).HeaderText = "Trans Code"
            .Columns("TransCode").Width = 60
            .Columns("TransCode").ReadOnly = False
            .Columns("TransCode").Visible = True
            .Columns("TransCode").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("TransCode").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("TransCode").DataPropertyName = "TransCode"


            ' ---LastName
            Dim txtBox As New DataGridViewTextBoxColumn()
            txtBox.MaxInputLength = 10

            .Columns.Add(txtBox)
            .Columns(2).Name = "LastName"
            .Columns(2).HeaderText = "Last Name"
            .Columns("LastName").Width = 120
            .Columns("LastName").ReadOnly = False
            .Columns("LastName").Visible = True
            .Columns("LastName").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("LastName").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("LastName").DataPropertyName = "LastName"


            ' ---FirstName
            Dim txtBox2 As New DataGridViewTextBoxColumn()
            txtBox2.MaxInputLength = 8

            .Columns.Add(txtBox2)
            .Columns(3).Name = "FirstName"
            .Columns(3).HeaderText = "First Name"
            .Columns("FirstName").Width = 120
            .Columns("FirstName").ReadOnly = False
            .Columns("FirstName").Visible = True
            .Columns("FirstName").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("FirstName").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("FirstName").DataPropertyName = "FirstName"


            ' ---MiddleInit
            Dim txtBox3 As New DataGridViewTextBoxColumn()
            txtBox3.MaxInputLength = 2

            .Columns.Add(txtBox3)
            .Columns(4).Name = "MiddleInit"
            .Columns(4).HeaderText = "MI"
            .Columns("MiddleInit").Width = 25
            .Columns("MiddleInit").ReadOnly = False
            .Columns("MiddleInit").Visible = True
            .Columns("MiddleInit").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("MiddleInit").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("MiddleInit").DataPropertyName = "MiddleInit"

            ' ---Sex
            .Columns.Add(_SexCol)
            .Columns(5).Name = "Sex"
            .Columns(5).HeaderText = "Gender"
            .Columns("Sex").Width = 70
            .Columns("Sex").ReadOnly = False
            .Columns("Sex").Visible = True
            .Columns("Sex").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Sex").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Sex").DataPropertyName = "Sex"


            ' Birth and EmpDate are plain text columns; CellValidated normalizes what is typed,
            ' and CDate converts it only at save time.
            Dim txtBox4 As New DataGridViewTextBoxColumn()
            txtBox4.MaxInputLength = 10

            .Columns.Add(txtBox4)
            .Columns(6).Name = "Birth"
            .Columns(6).HeaderText = "Birth Date"
            .Columns("Birth").Width = 90
            .Columns("Birth").ReadOnly = False
            .Columns("Birth").Visible = True
            .Columns("Birth").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Birth").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Birth").DataPropertyName = "Birth"


            Dim txtBox5 As New DataGridViewTextBoxColumn()
            txtBox5.MaxInputLength = 10

            .Columns.Add(txtBox5)
            .Columns(7).Name = "EmpDate"
            .Columns(7).HeaderText = "Employement Date"
            .Columns("EmpDate").Width = 90
            .Columns("EmpDate").ReadOnly = False
            .Columns("EmpDate").Visible = True
            .Columns("EmpDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("EmpDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmpDate").DataPropertyName = "EmpDate"


            ' ---Assign
            .Columns.Add(_AssignCol)
            .Columns(8).Name = "Assign"
            .Columns(8).HeaderText = "Assignment"
            .Columns("Assign").Width = 100
            .Columns("Assign").ReadOnly = False
            .Columns("Assign").Visible = True
            .Columns("Assign").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Assign").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Assign").DataPropertyName = "Assign"


            ' ---Created
            .Columns.Add("Created", "Created")
            .Columns("Created").HeaderText = "Created"
            .Columns("Created").Width = 195
            .Columns("Created").ReadOnly = True
            .Columns("Created").Visible = True
            .Columns("Created").SortMode = DataGridViewColumnSortMode.Automatic
            .Columns("Created").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Created").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Created").DataPropertyName = "Created"


            ' ---Reported
            .Columns.Add("Reported", "Reported")
            .Columns("Reported").HeaderText = "Reported"
            .Columns("Reported").Width = 80
            .Columns("Reported").ReadOnly = True
            .Columns("Reported").Visible = True
            .Columns("Reported").SortMode = DataGridViewColumnSortMode.Automatic
            .Columns("Reported").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Reported").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Reported").DataPropertyName = "Reported"


            ' ---Audit
            .Columns.Add("Audit", "Audit")
            .Columns("Audit").HeaderText = "Audit"
            .Columns("Audit").Width = 195
            .Columns("Audit").ReadOnly = True
            .Columns("Audit").Visible = True
            .Columns("Audit").SortMode = DataGridViewColumnSortMode.Automatic
            .Columns("Audit").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Audit").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Audit").DataPropertyName = "Audit"
        End With
    End Sub

    ''' <summary>
    ''' Commits the current edit and checks each pending row in table order, stopping at the first
    ''' failure with a message that gives the row number from 1. For example, a blank first name on
    ''' the second row shows "Row 2: The First Name must be entered." A DBNull cell reads as an
    ''' empty string and fails the blank checks. The middle initial is the only optional field.
    ''' </summary>
    Private Function ValidateData() As Boolean
        grdMain.EndEdit()
        DataTableForceChangedRowsToUpdate(_PendingData_DataTable)

        Dim intI As Integer = 0
        For Each drRec As DataRow In _PendingData_DataTable.Rows
            intI = intI + 1

            Dim strCell As String = drRec("TransCode").ToString

            If strCell Is Nothing Then
                MsgBox("Row " & intI & ": A valid Transaction Code must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            ElseIf strCell.Trim = "" Then
                MsgBox("Row " & intI & ": A valid Transaction Code must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            ElseIf strCell.Trim <> "01" AndAlso strCell.Trim <> "02" AndAlso strCell.Trim <> "11" AndAlso strCell.Trim <> "50" AndAlso strCell.Trim <> "61" AndAlso strCell.Trim <> "62" AndAlso strCell.Trim <> "81" Then
                MsgBox("Row " & intI & ": A valid Transaction Code must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            End If

            strCell = drRec("LastName").ToString
            If strCell Is Nothing Then
                MsgBox("Row " & intI & ": The Last Name must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            ElseIf strCell.Trim = "" Then
                MsgBox("Row " & intI & ": The Last Name must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            End If

            strCell = drRec("FirstName").ToString
            If strCell Is Nothing Then
                MsgBox("Row " & intI & ": The First Name must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            ElseIf strCell.Trim = "" Then
                MsgBox("Row " & intI & ": The First Name must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            End If

            strCell = drRec("Sex").ToString
            If strCell Is Nothing Then
                MsgBox("Row " & intI & ": The Gender must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            ElseIf strCell.Trim = "" Then
                MsgBox("Row " & intI & ": The Gender must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            End If


            strCell = drRec("Birth").ToString
            If strCell Is Nothing Then
                MsgBox("Row " & intI & ": The Birth Date must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            ElseIf strCell.Trim = "" Then
                MsgBox("Row " & intI & ": The Birth Date must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            ElseIf Not IsDate(strCell.Trim) Then
                MsgBox("Row " & intI & ": The Birth Date must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            End If


            strCell = drRec("EmpDate").ToString
            If strCell Is Nothing Then
                MsgBox("Row " & intI & ": The Employement Date must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            ElseIf strCell.Trim = "" Then
                MsgBox("Row " & intI & ": The Employement Date must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            ElseIf Not IsDate(strCell.Trim) Then
                MsgBox("Row " & intI & ": The Employement Date must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            End If

            strCell = drRec("Assign").ToString
            If strCell Is Nothing Then
                MsgBox("Row " & intI & ": The Assignment must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            ElseIf strCell.Trim = "" Then
                MsgBox("Row " & intI & ": The Assignment must be entered.", MsgBoxStyle.OkOnly, "Validation Error")
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Empties both tables, loads demographic data for new-row defaults, asks the server for this
    ''' employee's rows for UserYear, and binds the pending table with _InitialLoad raised.
    ''' GetDMRRecords' result is not checked; on failure the tables stay empty. The dirty flag is
    ''' cleared because the grid now matches the server.
    ''' </summary>
    Private Sub Search()
        Try
            _PendingData_DataTable.Clear()
            _ReportedData_DataTable.Clear()
        Catch ex As Exception
        End Try

        _AddEmployeeData = New Employee(CurrentEmployee.District, CurrentEmployee.SSN)
        ' The key is district, a "0" and the SSN joined together, the same pieces SaveData writes
        ' into DmrDiSsn, DmrSsn0 and DmrSsn.
        _AddEmployeeData = Employee.GetEmpDemographic(EntryPoint._MySocketProxy, CurrentEmployee.District & "0" & CurrentEmployee.SSN)

        Dim Buffer As New GetDMRRecordsBuffer
        Buffer.District = CurrentEmployee.District
        Buffer.SSN = CurrentEmployee.SSN
        Buffer.Year = UserYear
        GetDMRRecords(buffer:=Buffer)

        _InitialLoad = True
        _GridBindingSource.DataSource = _PendingData_DataTable
        grdMain.DataSource = _PendingData_DataTable
        grdMain.ReadOnly = False
        _InitialLoad = False

        ' Widening and then narrowing by one pixel leaves the size unchanged but makes the grid
        ' lay itself out again after the rebinding.
        grdMain.Width = grdMain.Width + 1
        grdMain.Width = grdMain.Width - 1

        _IsDirty = False

        Call EnableDisableFields()
    End Sub

    Private Sub SetupIcons()
        Me.Icon = GetTELTANORIcon("icoCONTACT24")

        SetupMenuAndButton(Me.tsmSaveAndStay, Me.tsbSaveAndStay, "icoDISJ24", Nothing)
        SetupMenuAndButton(Me.tsmSaveAndReturn, Me.tsbSaveAndReturn, "icoFLOPPY_RETURN24", Nothing)
        SetupMenuAndButton(Me.tsmPrintScreen, Me.tsbPrintScreen, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(Me.tsmClose, Me.tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(Me.tsmFirst, Me.tsbFirst, "icoSTART24", Nothing)
        SetupMenuAndButton(Me.tsmNext, Me.tsbNext, "icoNEXT24", Nothing)
        SetupMenuAndButton(Me.tsmPrevious, Me.tsbPrevious, "icoPREVIOUS24", Nothing)
        SetupMenuAndButton(Me.tsmLast, Me.tsbLast, "icoLAST24", Nothing)
        SetupMenuAndButton(Me.tsmReported, Me.tsbReported, "icoBOOK24", Nothing)
        SetupMenuAndButton(Me.tsmAddRow, Me.tsbAddRow, "icoCREATE24", Nothing)
        SetupMenuAndButton(Me.tsmDeleteRow, Me.tsbDeleteRow, "icoDELETE24", Nothing)

    End Sub

    ''' <summary>
    ''' Each combo item shows the gender description and keeps the code as its tag, which
    ''' LoadEmpFields matches with SelectByListItemTag.
    ''' </summary>
    Private Sub SetupGender()
        qcboGender.Items.Clear()

        Array.ForEach(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray(), Sub(s As String) qcboGender.AddItem(GetGenderDescription(s), s))

    End Sub

    ''' <summary>
    ''' Returns True only when the cross-reference lookup finds a record with a PERS id whose SSN
    ''' differs from the current employee's. A missing current SSN, no record, a missing id, or the
    ''' same SSN all return False.
    ''' </summary>
    Private Function XRefExistsForOtherEmp(ByVal id As String) As Boolean
        If CurrentEmployee.SSN Is Nothing Then Return False

        Dim xrefrec As GlobalServerCalls.DPERSIDXREF = GlobalServerCalls.GetDPERSIDXREF_BY_XREF(EntryPoint._MySocketProxy, id)

        If xrefrec Is Nothing Then Return False
        With xrefrec.Value
            If .PxrfPersId Is Nothing Then Return False
            If CurrentEmployee.SSN = .PxrfSsn Then Return False
        End With

        Return True
    End Function


    ''' <summary>
    ''' Covers three states. View mode turns off saving and row editing in both views. Pending edit
    ''' mode turns on saving only when dirty and allows delete only when rows exist. Reported mode
    ''' turns everything off. In each state the button text names the other view.
    ''' </summary>
    Private Sub EnableDisableFields()
        'this is to cover when we enter this form--set screen to view mode and disable all
        If Mode = TELTANOREnumerations.DATA_FORM_MODE.ViewMode Then
            If _ScreenMode = ScreenMode.Pending Then
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False

                tsbDeleteRow.Enabled = False
                tsmDeleteRow.Enabled = False
                tsbAddRow.Enabled = False
                tsmAddRow.Enabled = False

                grpGrid.Text = "Pending Transactions"

                tsbReported.Text = "View Reported"

                tsmReported.Text = "View Reported"
            Else 'Reported
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False

                tsbDeleteRow.Enabled = False
                tsmDeleteRow.Enabled = False
                tsbAddRow.Enabled = False
                tsmAddRow.Enabled = False

                grpGrid.Text = "Reported Transactions"

                tsbReported.Text = "View Pending"

                tsmReported.Text = "View Pending"
            End If

            Exit Sub
        End If


        If _ScreenMode = ScreenMode.Pending Then
            If _IsDirty Then
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
            Else
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
            End If

            If grdMain.RowCount > 0 Then
                tsbDeleteRow.Enabled = True
                tsmDeleteRow.Enabled = True

                ' Adding is allowed while the grid has at most 59 rows, so a click at 59 makes 60
                ' and the next refresh turns Add off, capping pending rows entered this way at 60.
                If grdMain.RowCount <= 59 Then
                    tsbAddRow.Enabled = True
                    tsmAddRow.Enabled = True
                Else
                    tsbAddRow.Enabled = False
                    tsmAddRow.Enabled = False
                End If
            Else
                tsbDeleteRow.Enabled = False
                tsmDeleteRow.Enabled = False

                tsbAddRow.Enabled = True
                tsmAddRow.Enabled = True
            End If

            grpGrid.Text = "Pending Transactions"

            tsbReported.Text = "View Reported"

            tsmReported.Text = "View Reported"

            Exit Sub
        End If


        'Reported
        tsmSaveAndStay.Enabled = False
        tsbSaveAndStay.Enabled = False
        tsmSaveAndReturn.Enabled = False
        tsbSaveAndReturn.Enabled = False

        tsbDeleteRow.Enabled = False
        tsmDeleteRow.Enabled = False
        tsbAddRow.Enabled = False
        tsmAddRow.Enabled = False

        grpGrid.Text = "Reported Transactions"

        tsbReported.Text = "View Pending"

        tsmReported.Text = "View Pending"
    End Sub

    ''' <summary>
    ''' The status-strip name is the displayed name, five spaces, then the two cross-reference parts
    ''' separated by one space. The retirement name comes from the first active retirement master
    ''' record as first, middle and last name, and stays blank if there is none. It reads
    ''' _RetMasters, so GetRetMaster must run first, as DisplayData does.
    ''' </summary>
    Private Sub LoadEmpFields()
        StartProgress()
        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)

        Dim xref_ext(1) As String
        Dim sbName As New System.Text.StringBuilder

        sbName.Append(Employee.getDisplayedName(_CurrentEmployee))
        sbName.Append(Space(5))

        xref_ext(0) = ""
        xref_ext(1) = ""

        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, xref_ext)
        sbName.Append(Trim(xref_ext(0)))
        sbName.Append(Space(1))
        sbName.Append(Trim(xref_ext(1)))

        DisplayEmployeeName(sbName.ToString)
        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType
        SelectByListItemTag(qcboGender, GenderInfoToString(_CurrentEmployee.Gender))

        Dim strRetireName As String = ""
        For Each RetMast As RETSYS.D_RET_MASTER In _RetMasters
            If RetMast.DrmStatus = "A" Then
                strRetireName = RetMast.DrmFirstName & " " & RetMast.DrmMidInit & " " & RetMast.DrmLastName

                Exit For
            End If
        Next

        qtxtRetireName.Text = strRetireName

        CloseProgress()
    End Sub

    ''' <summary>
    ''' Looks up the label by the "EmployeePanel" name set in SetUpStatusStrips; if the label is
    ''' missing, the exception is swallowed and nothing is shown.
    ''' </summary>
    Private Sub DisplayEmployeeName(EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The menu and toolbar are disabled so no other navigation can start during the prompt and the
    ''' reload. Array.IndexOf uses Employee's own equality to find the current employee in the pool.
    ''' The form moves only when the employee is found and is not already first. A dirty form in an
    ''' edit mode is asked first: Yes saves without re-reading because the reload follows anyway,
    ''' Cancel stays, and No discards the edits.
    ''' </summary>
    Private Sub ShowFirstEmployee()
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False
        Dim empIdx As Integer = -1
        Dim newIdx As Integer = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

            Try
                empIdx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch
            End Try

            If empIdx >= 0 AndAlso empIdx <> 0 Then
                newIdx = 0

                If Not Mode = TELTANOREnumerations.DATA_FORM_MODE.ViewMode Then
                    If _IsDirty Then
                        Dim TheResult As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                        If TheResult = DialogResult.Yes Then
                            If Not SaveData(False) Then
                                Me.Enabled = True
                                MenuStrip1.Enabled = True
                                tlStrpAc.Enabled = True
                                Exit Sub
                            End If
                        ElseIf TheResult = DialogResult.Cancel Then
                            Me.Enabled = True
                            MenuStrip1.Enabled = True
                            tlStrpAc.Enabled = True
                            Exit Sub
                        Else
                            _IsDirty = False
                        End If
                    End If
                End If

                If newIdx >= 0 Then
                    ' Assigning the property reloads everything for the new employee through its
                    ' setter.
                    CurrentEmployee = EDFromEmployeePoolArray(newIdx)
                End If
            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Activate()
    End Sub

    ''' <summary>
    ''' Follows the same steps as ShowFirstEmployee, but targets the entry before the current one;
    ''' from index 3 it moves to 2, and at index 0 it stays put.
    ''' </summary>
    Private Sub ShowPreviousEmployee()
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False
        Dim empIdx As Integer = -1
        Dim newIdx As Integer = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

            Try
                empIdx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch
            End Try

            If empIdx >= 0 AndAlso empIdx <> 0 Then
                newIdx = empIdx - 1

                If Not Mode = TELTANOREnumerations.DATA_FORM_MODE.ViewMode Then
                    If _IsDirty Then
                        Dim TheResult As DialogResult = System.Windows.Forms.MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        If TheResult = DialogResult.Yes Then
                            If Not SaveData(False) Then
                                Me.Enabled = True
                                MenuStrip1.Enabled = True
                                tlStrpAc.Enabled = True
                                Exit Sub
                            End If
                        ElseIf TheResult = DialogResult.Cancel Then
                            Me.Enabled = True
                            MenuStrip1.Enabled = True
                            tlStrpAc.Enabled = True
                            Exit Sub
                        Else
                            _IsDirty = False
                        End If
                    End If
                End If

                If newIdx >= 0 Then
                    CurrentEmployee = EDFromEmployeePoolArray(newIdx)
                End If
            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Activate()
    End Sub

    ''' <summary>
    ''' Moves to the final pool entry unless the current one is already last; in a pool of 5 at
    ''' index 1 it moves to index 4. The unsaved-changes handling is the same as in
    ''' ShowFirstEmployee.
    ''' </summary>
    Private Sub ShowLastEmployee()
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False
        Dim empIdx As Integer = -1
        Dim newIdx As Integer = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

            Try
                empIdx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch
            End Try

            If empIdx >= 0 AndAlso empIdx < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                newIdx = EmployeeLoader.EmployeePoolArray.Length - 1

                If Not Mode = TELTANOREnumerations.DATA_FORM_MODE.ViewMode Then
                    If _IsDirty Then
                        Dim TheResult As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                        If TheResult = DialogResult.Yes Then
                            If Not SaveData(False) Then
                                Me.Enabled = True
                                MenuStrip1.Enabled = True
                                tlStrpAc.Enabled = True
                                Exit Sub
                            End If
                        ElseIf TheResult = DialogResult.Cancel Then
                            Me.Enabled = True
                            MenuStrip1.Enabled = True
                            tlStrpAc.Enabled = True
                            Exit Sub
                        Else
                            _IsDirty = False
                        End If
                    End If
                End If

                If newIdx >= 0 Then
                    CurrentEmployee = EDFromEmployeePoolArray(newIdx)
                End If
            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Activate()
    End Sub

    ''' <summary>
    ''' Moves one entry forward; from index 2 in a pool of 5 it goes to 3, and at index 4 it stays
    ''' put. The prompt and re-enabling follow ShowFirstEmployee.
    ''' </summary>
    Private Sub ShowNextEmployee()
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False
        Dim empIdx As Integer = -1
        Dim newIdx As Integer = -1

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

            Try
                empIdx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch
            End Try

            If empIdx >= 0 AndAlso empIdx < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                newIdx = empIdx + 1

                If Not Mode = TELTANOREnumerations.DATA_FORM_MODE.ViewMode Then
                    If _IsDirty Then
                        Dim TheResult As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                        If TheResult = DialogResult.Yes Then
                            If Not SaveData(False) Then
                                Me.Enabled = True
                                MenuStrip1.Enabled = True
                                tlStrpAc.Enabled = True
                                Exit Sub
                            End If
                        ElseIf TheResult = DialogResult.Cancel Then
                            Me.Enabled = True
                            MenuStrip1.Enabled = True
                            tlStrpAc.Enabled = True
                            Exit Sub
                        Else
                            _IsDirty = False
                        End If
                    End If
                End If

                If newIdx >= 0 Then
                    CurrentEmployee = EDFromEmployeePoolArray(newIdx)
                End If
            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Activate()
    End Sub

    Private Sub btnSSN_Click(sender As Object, e As EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub

    ''' <summary>
    ''' Toggles the SSN label and keeps the button text in step with what a click will do next.
    ''' </summary>
    Private Sub ShowHideSSN()
        If lblSSNCaption.Visible Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub

    ''' <summary>
    ''' Converts pool entry IDX back to the structure the CurrentEmployee setter takes. The
    ''' navigation methods only pass indexes inside the pool.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(IDX As Integer) As Employee.EMP_DATA
        Dim c As New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)
        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function

    Private Sub GetSettings()
        LoadFormSettings(Me, 1220, 653, "")
    End Sub

    Private Sub EnableDisableEmployeeNavigation(ByVal disable As Boolean)
        tsmOptions.Enabled = (Not disable)
        tsmFirst.Enabled = (Not disable)
        tsmPrevious.Enabled = (Not disable)
        tsmNext.Enabled = (Not disable)
        tsmLast.Enabled = (Not disable)

        tsbFirst.Enabled = (Not disable)
        tsbPrevious.Enabled = (Not disable)
        tsbNext.Enabled = (Not disable)
        tsbLast.Enabled = (Not disable)
        tsmWindow.Enabled = (Not disable)
    End Sub

    ''' <summary>
    ''' The form is disabled while saving, and the Finally block enables it again on every path,
    ''' including the early returns. AcceptChanges commits the grid edits so deleted rows drop out
    ''' of Rows; the server receives the whole remaining list rather than only changes. A failed
    ''' validation, a server error or an exception (such as a failed CDate) shows a message and
    ''' returns False, and the dirty flag stays set.
    ''' </summary>
    Private Function SaveData(ByVal ReReadEmployee As Boolean) As Boolean
        Try
            Me.Enabled = False

            grdMain.EndEdit()
            DataTableForceChangedRowsToUpdate(_PendingData_DataTable)

            _PendingData_DataTable.AcceptChanges()

            If Not ValidateData() Then Return False

            ' The four leading spaces reserve room for the record count, which is written in once
            ' the loop has counted the rows.
            Dim strParms As String = "    "
            Dim intRecCount As Integer = 0

            For Each drRec As DataRow In _PendingData_DataTable.Rows
                intRecCount = intRecCount + 1

                ' Each row contributes its record text followed by two characters: "A" and a space
                ' for new rows, "C" and a space for changed loaded rows, and two spaces for
                ' unchanged rows.
                If drRec("AddNew").ToString = "Y" Then
                    ' A new record gets the employee's key, padded name fields, status "P", zero
                    ' created, reported and audit dates and times, and blank batch and spare
                    ' fields; the server fills in the rest.
                    Dim TC As New RETSYS.D_MR87_TRANS("Initialize")
                    TC.DmrDiSsn = CurrentEmployee.District
                    TC.DmrSsn0 = "0"
                    TC.DmrSsn = CurrentEmployee.SSN
                    TC.DmrLastName = drRec("LastName").ToString.Trim.PadRight(10, " ")
                    TC.DmrFirstName = drRec("FirstName").ToString.Trim.PadRight(8, " ")
                    TC.DmrMidInit = drRec("MiddleInit").ToString.Trim.PadRight(2, " ")
                    TC.DmrTransCode = drRec("TransCode").ToString
                    TC.DmrSex = drRec("Sex").ToString.Trim
                    TC.DmrAssignmentFlag = drRec("Assign").ToString.Trim
                    TC.DmrBirthDate = CDate(drRec("Birth"))
                    TC.DmrEmplDate = CDate(drRec("EmpDate"))
                    TC.DmrStatus = "P"
                    TC.DmrSourceId = "RCA2MR"
                    TC.DmrDateCreated = TELTANORDateTimePicker.ZERO_DATE
                    TC.DmrTimeCreated = 0
                    TC.DmrDateReported = TELTANORDateTimePicker.ZERO_DATE
                    TC.DmrTimeReported = 0
                    TC.DmrAuditId = ""
                    TC.DmrAuditDate = TELTANORDateTimePicker.ZERO_DATE
                    TC.DmrAuditTime = 0
                    TC.DmrBatchNo = ""
                    TC.DmrRfuFlag1 = ""
                    TC.DmrRfuFlag2 = ""
                    TC.DmrStrsResolved = 0
                    TC.DmrRfu = ""

                    strParms = strParms & TC.AsString(EntryPoint._MySocketProxy.ServerDataType)
                    strParms = strParms & "A" ' Process Flag
                    strParms = strParms & " "
                Else
                    Dim TC As New RETSYS.D_MR87_TRANS
                    ' Record holds the structure loaded from the server. Its trimmed text fields
                    ' and its dates are compared with the grid values, and the row is sent as
                    ' changed only if any of them differ.
                    TC = drRec("Record")

                    If TC.DmrLastName.Trim = drRec("LastName").ToString.Trim AndAlso TC.DmrFirstName.Trim = drRec("FirstName").ToString.Trim AndAlso TC.DmrMidInit.Trim = drRec("MiddleInit").ToString.Trim AndAlso TC.DmrTransCode.Trim = drRec("TransCode").ToString.Trim AndAlso TC.DmrSex.Trim = drRec("Sex").ToString.Trim AndAlso TC.DmrAssignmentFlag.Trim = drRec("Assign").ToString.Trim AndAlso TC.DmrBirthDate = CDate(drRec("Birth")) AndAlso TC.DmrEmplDate = CDate(drRec("EmpDate")) Then
                        strParms = strParms & TC.AsString(EntryPoint._MySocketProxy.ServerDataType)
                        strParms = strParms & "  "
                    Else
                        TC.DmrLastName = drRec("LastName").ToString.Trim.PadRight(10, " ")
                        TC.DmrFirstName = drRec("FirstName").ToString.Trim.PadRight(8, " ")
                        TC.DmrMidInit = drRec("MiddleInit").ToString.Trim.PadRight(2, " ")
                        TC.DmrTransCode = drRec("TransCode").ToString
                        TC.DmrSex = drRec("Sex").ToString.Trim
                        TC.DmrAssignmentFlag = drRec("Assign").ToString.Trim
                        TC.DmrBirthDate = CDate(drRec("Birth"))
                        TC.DmrEmplDate = CDate(drRec("EmpDate"))

                        strParms = strParms & TC.AsString(EntryPoint._MySocketProxy.ServerDataType)
                        strParms = strParms & "C" ' Process Flag
                        strParms = strParms & " "
                    End If
                End If
            Next

            ' The Mid statement overwrites the four reserved characters with the zero-padded
            ' count, so three rows make the string start with "0003".
            Mid(strParms, 1, 4) = intRecCount.ToString.PadLeft(4, "0")

            ' A server error returns False here, after the reply text in _DBErrorMessage is shown.
            If Not (SaveDMRRecords(strParms)) Then
                ' _DBErrorMessage holds the server's reply text from the error callback, or stays
                ' empty if the wait ended by timeout.
                MsgBox("The save failed. " & _DBErrorMessage, MsgBoxStyle.OkOnly, "Save Error")
                Return False
            End If

            _IsDirty = False

            ' Only Save and Stay re-reads. Save and Return, and the save prompts, pass False
            ' because the form is about to close or load another employee.
            If ReReadEmployee Then
                Search()
                DisplayStatus("Save succeeded")
            End If

            Return True
        Catch ex As Exception
            MsgBox("The save failed. " & ex.Message, MsgBoxStyle.OkOnly, "Save Error")
            Return False
        Finally
            Me.Enabled = True
        End Try
    End Function

#End Region

#Region "Form Specific Code"
    ''' <summary>
    ''' Used for the caption; it falls back to the built-in default description when no link node is
    ''' set.
    ''' </summary>
    Private Function Description() As String

        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If

    End Function

    Const _DEFAULTDESC As String = "Employee PERS ID (my|CalPERS) (CARTPI)"

    ''' <summary>
    ''' These constants mirror the column order set in FormatMainGrid. Other code uses literal
    ''' indexes, so reordering the columns means updating both.
    ''' </summary>
    Const CBatch As Integer = 0
    Const CTransCode As Integer = 1
    Const CLastName As Integer = 2
    Const CFirstName As Integer = 3
    Const CMiddleInit As Integer = 4
    Const CSex As Integer = 5
    Const CBirth As Integer = 6
    Const CEmpDate As Integer = 7
    Const CAssign As Integer = 8
    Const CCreated As Integer = 9
    Const CReported As Integer = 10
    Const CAudit As Integer = 11

    ''' <summary>
    ''' GetRetMaster must finish before LoadEmpFields, which reads the retirement records; Search
    ''' then reloads the grid. Both server calls block until their replies arrive.
    ''' </summary>
    Public Sub DisplayData()
        qlRetSys.Text = "(RS: *)"

        GetRetMaster()

        LoadEmpFields()
        Search()

    End Sub

    ''' <summary>
    ''' Skipped until the status strip exists, which covers the Mode assignment at the start of
    ''' Load.
    ''' </summary>
    Public Sub DisplayMode()
        If Not _SSManager Is Nothing Then _SSManager.DataAccessModePanel.Text = ModeString(Mode)
    End Sub

    ''' <summary>
    ''' Logging and display each sit in their own Try, so a logging failure still lets the message
    ''' reach the status strip.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try

            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception

        End Try
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch

        End Try
    End Sub

    Public Sub DisplayUsersec(ByVal message As String)
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setUsersecString(message)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Collects visible, non-label controls that sit directly on the form and have a string Tag of
    ''' "R" after trimming. Controls inside containers are not searched. The array grows one slot at
    ''' a time and stays Nothing if none match. The form is registered with the highlighter, and the
    ''' saved setting decides whether highlighting starts on.
    ''' </summary>
    Friend Sub GetRequiredFields()
        Dim RequiredFields() As Control = Nothing
        Dim L As Int32 = 0

        For Each C As Control In Controls
            If C.Tag IsNot Nothing Then
                If C.GetType IsNot GetType(TELTANORLabel) Then
                    If C.Visible Then
                        If C.Tag.GetType Is GetType(String) Then
                            Dim TMPTAG As String
                            TMPTAG = CStr(C.Tag)
                            If Trim(TMPTAG) = "R" Then
                                'its a required field so resize the array to hold it and save it
                                ReDim Preserve RequiredFields(L)
                                RequiredFields(L) = C
                                L += 1
                            End If
                        End If
                    End If
                End If

            End If

        Next

        RequiredFieldsHighlighter.RegisterForm(Me, RequiredFields)

        'Set Pink Mode
        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' Builds both table schemas. The pending table has eleven string columns plus Record, which
    ''' holds the loaded structure for change detection, and AddNew. The reported table adds Batch
    ''' and leaves out those two columns because it is never saved. Dates are stored as strings and
    ''' converted only at save time. A failure leaves the table Nothing.
    ''' </summary>
    Friend Sub SetupDataSetForItemRecords()
        Try
            _PendingData_DataTable = New DataTable

            Dim colText As DataColumn

            colText = New DataColumn()
            colText.ColumnName = "TransCode"
            colText.DataType = System.Type.GetType("System.String")
            _PendingData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "LastName"
            colText.DataType = System.Type.GetType("System.String")
            _PendingData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "FirstName"
            colText.DataType = System.Type.GetType("System.String")
            _PendingData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "MiddleInit"
            colText.DataType = System.Type.GetType("System.String")
            _PendingData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Sex"
            colText.DataType = System.Type.GetType("System.String")
            _PendingData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Birth"
            colText.DataType = System.Type.GetType("System.String")
            _PendingData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "EmpDate"
            colText.DataType = System.Type.GetType("System.String")
            _PendingData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Assign"
            colText.DataType = System.Type.GetType("System.String")
            _PendingData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Created"
            colText.DataType = System.Type.GetType("System.String")
            _PendingData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Reported"
            colText.DataType = System.Type.GetType("System.String")
            _PendingData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Audit"
            colText.DataType = System.Type.GetType("System.String")
            _PendingData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Record"
            ' The column type is taken from an instance, so Record holds the same structure type
            ' that ProcessGetDMRRecords stores and SaveData casts back.
            Dim dType As System.Type = (New RETSYS.D_MR87_TRANS(Nothing)).GetType
            _PendingData_DataTable.Columns.Add("Record", dType)


            colText = New DataColumn()
            colText.ColumnName = "AddNew"
            colText.DataType = System.Type.GetType("System.String")
            _PendingData_DataTable.Columns.Add(colText)

            _PendingData_DataTable.AcceptChanges()
        Catch
            _PendingData_DataTable = Nothing
        End Try

        '*******************************************************************
        ' Reported
        '*******************************************************************
        Try
            _ReportedData_DataTable = New DataTable

            Dim colText As DataColumn

            colText = New DataColumn()
            colText.ColumnName = "Batch"
            colText.DataType = System.Type.GetType("System.String")
            _ReportedData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "TransCode"
            colText.DataType = System.Type.GetType("System.String")
            _ReportedData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "LastName"
            colText.DataType = System.Type.GetType("System.String")
            _ReportedData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "FirstName"
            colText.DataType = System.Type.GetType("System.String")
            _ReportedData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "MiddleInit"
            colText.DataType = System.Type.GetType("System.String")
            _ReportedData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Sex"
            colText.DataType = System.Type.GetType("System.String")
            _ReportedData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Birth"
            colText.DataType = System.Type.GetType("System.String")
            _ReportedData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "EmpDate"
            colText.DataType = System.Type.GetType("System.String")
            _ReportedData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Assign"
            colText.DataType = System.Type.GetType("System.String")
            _ReportedData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Created"
            colText.DataType = System.Type.GetType("System.String")
            _ReportedData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Reported"
            colText.DataType = System.Type.GetType("System.String")
            _ReportedData_DataTable.Columns.Add(colText)

            colText = New DataColumn()
            colText.ColumnName = "Audit"
            colText.DataType = System.Type.GetType("System.String")
            _ReportedData_DataTable.Columns.Add(colText)

            _ReportedData_DataTable.AcceptChanges()
        Catch
            _ReportedData_DataTable = Nothing
        End Try

    End Sub



#End Region

#Region "RET Results returned"
    ''' <summary>
    ''' Returns at once if a lookup is already running. Otherwise it sets the SSN, district and a
    ''' two-space status in the search parameters, subscribes the callback, starts the request and
    ''' pumps messages until the callback clears both flags. If anything throws, it unsubscribes,
    ''' empties _RetMasters and clears the flags so the form cannot stay stuck.
    ''' </summary>
    Private Sub GetRetMaster()
        Dim rm As New RetMaster
        If _IsSearching Or _IsProcessing Then
            Exit Sub
        End If
        Dim parms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        parms.SSN = _CurrentEmployee.SSN
        parms.District = _CurrentEmployee.District
        parms.Status = "  "
        _RetMaster.SearchParms = parms
        Try
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = True
            _IsProcessing = False
            StartProgress()
            _RetMaster.GetRecords(EntryPoint._MySocketProxy)
            ' RetMasterDataRcvd first lowers _IsSearching and raises _IsProcessing, then lowers
            ' _IsProcessing once parsing is done, so the loop ends only after _RetMasters is
            ' complete.
            Do While _IsSearching Or _IsProcessing
                Application.DoEvents()
            Loop
        Catch
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            ReDim _RetMasters(-1)
            _IsSearching = False
            _IsProcessing = False
        Finally
            CloseProgress()
        End Try
    End Sub

    ''' <summary>
    ''' Unsubscribes first so the next GetRetMaster adds exactly one handler. Each returned string
    ''' is parsed into a record in order; two strings fill indexes 0 and 1. If the results cannot be
    ''' read, the array is emptied and the processing flag cleared so the waiting loop ends.
    ''' </summary>
    Private Sub RetMasterDataRcvd()
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        Dim RetRec As RETSYS.D_RET_MASTER

        _IsProcessing = True
        _IsSearching = False
        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch
            ReDim _RetMasters(-1)
            _IsProcessing = False
            Exit Sub
        End Try

        Dim intI As Integer = 0
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        For Each retval As String In _RetMasterRecs
            RetRec = New RETSYS.D_RET_MASTER("")
            RetRec = RetRec.FromString(retval, EntryPoint._MySocketProxy.ServerDataType)
            _RetMasters(intI) = RetRec
            intI = intI + 1
        Next

        _IsProcessing = False

    End Sub


#End Region

#Region "MR87 DB Calls"

    ''' <summary>
    ''' ToString builds the 16-character request: positions 1 to 3 hold the district padded with
    ''' zeros, 4 to 12 the SSN padded with zeros, and 13 to 16 the year from getFullYear. District
    ''' "12" becomes "012" and SSN "12345" becomes "000012345". A Mid assignment never changes the
    ''' string's length, so longer values are cut to their slots.
    ''' </summary>
    Public Class GetDMRRecordsBuffer
        Public District As String = ""
        Public SSN As String = ""
        Public Year As String = ""

        Public Overrides Function ToString() As String
            Dim Parms As String = ""
            Parms = Parms.PadRight(16, " ")

            Mid(Parms, 1, 3) = District.PadLeft(3, "0")
            Mid(Parms, 4, 9) = SSN.PadLeft(9, "0")
            Mid(Parms, 13, 4) = getFullYear(Year)

            Return Parms
        End Function
    End Class

    ''' <summary>
    ''' Waits for any earlier request to finish, marks the form busy, sets the shared callback
    ''' object to no caching with status output suppressed, subscribes the reply and timeout
    ''' handlers, sends the command and pumps messages until a handler clears _IsProcessing. The
    ''' handlers are then removed so later requests from this form do not get duplicates. It returns
    ''' whatever success flag the reply left.
    ''' </summary>
    Friend Function GetDMRRecords(Buffer As GetDMRRecordsBuffer) As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        Dim strParms As String = Buffer.ToString

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        Call EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetDMRRecords
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _MySocket = EntryPoint._MySocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim SCI As ServerCommandInfo = New ServerCommandInfo(_MySocket.TaskInfo, "03", "18", "00", "N", strParms)
        With _MySocket
            .CommandInfo = SCI
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        While _IsProcessing
            Application.DoEvents()
        End While

        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetDMRRecords
        Catch ex As Exception

        End Try

        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Reacts only to replies for its own command and option. Status "01" keeps the caller waiting.
    ''' Status "02" carries the records as fixed slices of Rec_Size characters; with Rec_Size 200
    ''' and three records the slices start at 1, 201 and 401. Status "03" ends the wait as a
    ''' success. "04" and any other status end it as a failure and keep the reply text.
    ''' </summary>
    Private Sub ProcessGetDMRRecords(ByVal sender As System.Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "03" And MH.strOption = "18" Then

            Dim Rec_Size As Integer = CInt(MH.strRec_Size)
            Dim Num_Recs As Integer = CInt(MH.strNum_Recs)

            Select Case MH.strStatus
                Case "01" 'Record Segment
                    _IsProcessing = True

                    _NumOfRecsReturned = -1

                Case "02" 'Last Record Segment
                    _IsProcessing = True

                    Try
                        If Num_Recs > 0 Then
                            _DBErrorSuccess = True

                            Dim intI As Integer = 0
                            Dim intStart As Integer = 1
                            Dim TC As RETSYS.D_MR87_TRANS

                            For intI = 1 To Num_Recs
                                TC = New RETSYS.D_MR87_TRANS("Initialize")
                                TC = TC.FromString(Mid(strInfo, intStart, Rec_Size), EntryPoint._MySocketProxy.ServerDataType)

                                Dim drItem As DataRow
                                ' Records with status "R" go to the read-only reported table.
                                ' Every other record becomes a pending row that keeps the parsed
                                ' structure in Record and "N" in AddNew, so SaveData treats it as
                                ' an existing row.
                                If TC.DmrStatus.Trim = "R" Then
                                    drItem = _ReportedData_DataTable.NewRow
                                    drItem("Batch") = TC.DmrBatchNo
                                    drItem("TransCode") = TC.DmrTransCode
                                    drItem("LastName") = TC.DmrLastName
                                    drItem("FirstName") = TC.DmrFirstName
                                    drItem("MiddleInit") = TC.DmrMidInit
                                    drItem("Sex") = TC.DmrSex
                                    drItem("Birth") = getMMDDYYYYDateFromDate(TC.DmrBirthDate)
                                    drItem("EmpDate") = getMMDDYYYYDateFromDate(TC.DmrEmplDate)
                                    drItem("Assign") = TC.DmrAssignmentFlag

                                    ' Created and Audit each combine a date, a time and an id into
                                    ' one display string; Reported shows only a date.
                                    drItem("Created") = getMMDDYYYYDateFromDate(TC.DmrDateCreated) & " " & HPTimetoStrMulti(TC.DmrTimeCreated, "HH:mm:ss") & " " & TC.DmrSourceId
                                    drItem("Reported") = getMMDDYYYYDateFromDate(TC.DmrDateReported)
                                    drItem("Audit") = getMMDDYYYYDateFromDate(TC.DmrAuditDate) & " " & HPTimetoStrMulti(TC.DmrAuditTime, "HH:mm:ss") & " " & TC.DmrAuditId

                                    _ReportedData_DataTable.Rows.Add(drItem)
                                Else
                                    drItem = _PendingData_DataTable.NewRow

                                    drItem("TransCode") = TC.DmrTransCode
                                    drItem("LastName") = TC.DmrLastName
                                    drItem("FirstName") = TC.DmrFirstName
                                    drItem("MiddleInit") = TC.DmrMidInit
                                    drItem("Sex") = TC.DmrSex
                                    drItem("Birth") = getMMDDYYYYDateFromDate(TC.DmrBirthDate)
                                    drItem("EmpDate") = getMMDDYYYYDateFromDate(TC.DmrEmplDate)
                                    drItem("Assign") = TC.DmrAssignmentFlag

                                    drItem("Created") = getMMDDYYYYDateFromDate(TC.DmrDateCreated) & " " & HPTimetoStrMulti(TC.DmrTimeCreated, "HH:mm:ss") & " " & TC.DmrSourceId
                                    drItem("Reported") = getMMDDYYYYDateFromDate(TC.DmrDateReported)
                                    drItem("Audit") = getMMDDYYYYDateFromDate(TC.DmrAuditDate) & " " & HPTimetoStrMulti(TC.DmrAuditTime, "HH:mm:ss") & " " & TC.DmrAuditId

                                    drItem("Record") = TC

                                    drItem("AddNew") = "N"

                                    _PendingData_DataTable.Rows.Add(drItem)
                                End If

                                intStart = intStart + Rec_Size
                            Next
                        End If
                    Catch
                    End Try

                Case "03" 'Done
                    _IsProcessing = False

                    _DBErrorSuccess = True

                Case "04" 'Error
                    _DBErrorSuccess = False

                    _DBErrorMessage = strInfo

                    _IsProcessing = False

                Case Else
                    _DBErrorSuccess = False

                    _DBErrorMessage = strInfo

                    _IsProcessing = False

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Uses the same send-and-wait pattern as GetDMRRecords, with the save command. True comes back
    ''' only when a "03" reply arrives; a timeout leaves the False set at the start.
    ''' </summary>
    Friend Function SaveDMRRecords(ByRef Parms As String) As Boolean
        _DBErrorMessage = ""
        _DBErrorSuccess = False

        While _IsProcessing
            Application.DoEvents()
        End While
        _IsProcessing = True

        EntryPoint._SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        Call EntryPoint._SCB.ResetRecords()
        EntryPoint._SCB.SuppressStatus = True
        AddHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessSaveDMRRecords
        AddHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout

        _MySocket = EntryPoint._MySocketProxy
        _MySocket.TaskInfo = New ServerTaskInfo("HRE", "HRCART", "GENERAL")
        Dim SCI As ServerCommandInfo = New ServerCommandInfo(_MySocket.TaskInfo, "04", "11", "00", "N", Parms)
        With _MySocket
            .CommandInfo = SCI
            .SendCommand(.TaskInfo, .CommandInfo)
        End With

        While _IsProcessing
            Application.DoEvents()
        End While

        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessSaveDMRRecords
        Catch ex As Exception

        End Try

        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        Return _DBErrorSuccess
    End Function

    ''' <summary>
    ''' Expects no records back; "01" and "02" only keep the caller waiting, and the outcome is
    ''' decided by "03", "04" or any other status.
    ''' </summary>
    Private Sub ProcessSaveDMRRecords(ByVal sender As System.Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        If MH.strCmd = "04" And MH.strOption = "11" Then

            Dim Rec_Size As Integer = CInt(MH.strRec_Size)
            Dim Num_Recs As Integer = CInt(MH.strNum_Recs)

            Select Case MH.strStatus
                Case "01" 'Record Segment
                    _IsProcessing = True

                    _NumOfRecsReturned = -1

                Case "02" 'Last Record Segment
                    _IsProcessing = True

                Case "03" 'Done
                    _IsProcessing = False

                    _DBErrorSuccess = True

                Case "04" 'Error
                    _DBErrorSuccess = False

                    _DBErrorMessage = strInfo

                    _IsProcessing = False

                Case Else
                    _DBErrorSuccess = False

                    _DBErrorMessage = strInfo

                    _IsProcessing = False

            End Select
        End If

    End Sub

    ''' <summary>
    ''' Serves both the read and the save, so it removes both reply handlers and itself; removing a
    ''' handler that is not attached does nothing. Clearing _IsProcessing releases whichever wait
    ''' loop is running. _DBErrorSuccess is still False from the start of the request, so the caller
    ''' sees a failure.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessGetDMRRecords
        Catch ex As Exception

        End Try

        Try
            RemoveHandler EntryPoint._SCB.NotifyProcessCommand, AddressOf ProcessSaveDMRRecords
        Catch ex As Exception

        End Try

        Try
            RemoveHandler EntryPoint._SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        _IsProcessing = False

        Try
            ' Goes through TELTANORGlobal, not through the form's own CloseProgress.
            TELTANORGlobal.CloseProgress()
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Pending is not the first member, so the initializer on _ScreenMode, not the enum default,
    ''' makes the form open in pending view.
    ''' </summary>
    Private Enum ScreenMode
        Reported
        Pending
    End Enum

End Class
