' Shows and edits one employee's PERS ID cross-reference record, next to read-only employee
' details and the name from the active retirement-master record. Assigning CurrentEmployee drives
' the main path: DisplayData fetches retirement-master records over the socket proxy and waits for
' them, LoadEmpFields fills the header fields, and Search reads the cross-reference by SSN,
' chooses ADD, CHANGE or VIEW mode from the record and the user's security, and sets the toolbar
' state. Typing in the ID box sets or clears _IsDirty, which controls the unsaved-changes prompts
' on close and on first/previous/next/last navigation through the shared employee pool. Saving
' checks the ten-digit ID, rejects an unchanged ID or one already used by another SSN, writes the
' record through the server calls and then reloads it.
Option Explicit On
Option Strict On

Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.Databases.RETSYS

Public Class frmCARTPI
#Region "Members"

    ''' <summary>
    ''' Created in SetUpStatusStrips; DisplayMode, DisplayStatus and DisplayUsersec all return
    ''' quietly while it is still Nothing.
    ''' </summary>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Must be assigned before any mode other than VIEW is set, because the Mode setter reads its
    ''' SecurityFlag; Description falls back to the default caption while it is Nothing.
    ''' </summary>
    Private _MyLinkNode As LinkNode

    '-----------------------------------------------------------------------------------------------------------------------------------------
    Private Shared _PinkON As Boolean   'state of pink highlight on required fields (shared among all CARTPIs)
    '-----------------------------------------------------------------------------------------------------------------------------------------

    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' Fills the SSN and external-reference pair that LoadEmpFields adds after the employee name in
    ''' the status strip.
    ''' </summary>
    Private _SSNClass As SSNClass = New SSNClass()
    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' Cross-reference record read by the last Search, or Nothing before a read. SaveData,
    ''' EnableSaveAndDelete and qtbId_TextChanged all compare the ID box against its PxrfPersId.
    ''' </summary>
    Private _CurrentPXRF As GlobalServerCalls.DPERSIDXREF
    Private _MyID As String
    Private _CallingNode As LinkNode
    Private Shared _InstanceCount As Integer = 0
    ''' <summary>
    ''' Written only through the Mode property, which can lower a requested mode to VIEW.
    ''' </summary>
    Private _MyMode As DATA_FORM_MODE
    Private _IsSaved As Boolean
    ''' <summary>
    ''' True while the ID box differs from the loaded record; it controls the close and navigation
    ''' prompts.
    ''' </summary>
    Private _IsDirty As Boolean
    ''' <summary>
    ''' The NotifyGetRecordsDone handler is attached separately for each fetch in GetRetMaster and
    ''' removed again when the reply arrives.
    ''' </summary>
    Private WithEvents _RetMaster As RetMaster = New RetMaster()
    ''' <summary>
    ''' Parsed retirement-master records for the current employee; LoadEmpFields scans them for the
    ''' active one.
    ''' </summary>
    Private _RetMasters() As D_RET_MASTER
    Private _RetMasterRecs As Collection
    ''' <summary>
    ''' These two flags form the handshake between GetRetMaster's wait loop and RetMasterDataRcvd;
    ''' the loop runs while either flag is True.
    ''' </summary>
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean
    ''' <summary>
    ''' Set once per form instance by GetUsersec from the user's security string; Search and
    ''' EnableSaveAndDelete read them.
    ''' </summary>
    Private _AddAllowed As Boolean
    Private _ChangeAllowed As Boolean
    Private _DeleteAllowed As Boolean
    Private Const _DEFAULTDESC As String = "Employee PERS ID (my|CalPERS) (CARTPI)"

#End Region

    ''' <summary>
    ''' The type constructor runs once, before the class is first used, so the handler is attached a
    ''' single time however many of these forms are open.
    ''' </summary>
    Shared Sub New()
        'shared change event raised on PinkChanged will raise this in All instances of the form
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub
    '---------------------------------------------------------------------------------------------------------------------------------------
    Private Shared Sub HandlePinkModeChange(pinkOn As Boolean)
        'determine current state of pink and set flag (so we won't have to figure out when the form loads)
        _PinkON = pinkOn
    End Sub


    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    '--------------------------------------------
    Private Sub frmCARTPI_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' Window position and size are stored as strings before the dirty check, so they are saved
    ''' even when the user then cancels the close.
    ''' </summary>
    Private Sub frmCARTPI_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Stops any pending progress-bar hide while the form is closing.
        tmrCloseProgress.Enabled = False
        SettingsCARTPIFormLocationX = Me.Left.ToString
        SettingsCARTPIFormLocationY = Me.Top.ToString
        SettingsCARTPIFormWidth = Me.Width.ToString
        SettingsCARTPIFormHeight = Me.Height.ToString

        ' Asks only when there are unsaved ID changes. The form is raised first so the user can
        ' see which form is asking; declining the confirmation cancels the close.
        If _IsDirty Then
            Me.BringToFront()
            Me.Focus()
            If Not ConfirmClose(Description(), "Confirm Closing ") Then
                e.Cancel = True
            End If
        End If

    End Sub
    '--------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub frmCARTPI_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Order matters here. The status strips must exist before GetUsersec and LoadEmpFields
        ' write to them, and the permission flags must be set before CurrentEmployee triggers
        ' Search, which reads them to choose the mode.
        SetUpStatusStrips()
        GetUsersec(True)

        SetupIcons()
        SetupGender()

        ' The required fields are registered before the saved window geometry is applied.
        GetRequiredFields()
        GetSettings()

        ' The Show/Hide SSN button is enabled or disabled by a shared rule.
        btnSSN.Enabled = EnableSSNBtn()

        ' Assigning the property runs DisplayData, which fetches retirement data, fills the fields
        ' and runs Search for this employee.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee

        LoadEmpFields()
    End Sub

    ''' <summary>
    ''' The caption is rebuilt on every paint, so description or district changes show up without
    ''' extra code; any failure is ignored so painting goes on.
    ''' </summary>
    Private Sub frmCARTPI_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
            'do nothing

        End Try
    End Sub


    'have to send to the back when it opens, otherwise its the last form active and on top for some reason.
    Private Sub frmCARTPI_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    '-----------------------------------------------------------------
    Friend Sub GetRequiredFields()
        ' Stays Nothing when no control qualifies, and is passed to RegisterForm in that state.
        Dim rf() As Control = Nothing
        Dim j As Integer = 0
        '--------------------------------------------------------------
        'code here to get an array of all the required fields on the form
        '   will iterate through all of the controls and get anything marked 'R' in the tag field
        '---------------------------------------------------------------
        For Each ctl As Control In Controls
            ' Only direct children of the form are scanned, because the form's Controls collection
            ' does not include controls nested inside containers. A tag must be a String that
            ' trims to "R", so " R " qualifies. The type test comes before CStr, so a non-string
            ' tag is skipped instead of being converted.
            If ctl.Tag IsNot Nothing _
                AndAlso ctl.GetType IsNot GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) _
                AndAlso ctl.Visible _
                AndAlso ctl.Tag.GetType Is GetType(String) _
                AndAlso Trim(CStr(ctl.Tag)) = "R" Then
                ' The array grows by one slot for each match, so its length equals the match count
                ' j.
                ReDim Preserve rf(j)
                rf(j) = ctl
                j += 1
            End If
        Next
        'use this to register the form for complete tracking of changes and autohighlight
        RequiredFieldsHighlighter.RegisterForm(Me, rf)
        '-------------------------------------------------------------------------------
        _PinkON = SettingsAutoHighlightRequiredFields

        ' The stored user setting replaces the shared flag here, which also changes the value
        ' every other open instance sees.
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)

        End If
    End Sub
    '-----------------------------------------------------

    Private Sub tsmAutoHighlightRequiredFields_Click(sender As Object, e As EventArgs) Handles tsmAutoHighlightRequiredFields.Click
        DisplayStatus("")
        ' The checked state becomes the shared flag for all instances, but the highlight is
        ' applied or removed only on this form.
        _PinkON = tsmAutoHighlightRequiredFields.Checked
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
        If tsmAutoHighlightRequiredFields.Checked = True Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else

            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub

    Public Property CallingNode() As LinkNode
        'just sets and returns the value.
        Get
            Return _CallingNode
        End Get
        Set(ByVal Value As LinkNode)
            _CallingNode = Value
        End Set
    End Property

    Public Shared Property InstanceCount() As Integer
        'just sets and returns the value.
        Get
            Return _InstanceCount
        End Get
        Set(ByVal Value As Integer)
            _InstanceCount = Value
        End Set
    End Property

    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            ' Each new employee resets the cached ID and reloads all data shown on the form.
            _CurrentEmployee = value
            ' Combines the SSN with the mode name as it is at this moment, before DisplayData runs
            ' Search and possibly changes the mode.
            _MyID = CurrentEmployee.SSN & Mode.ToString
            DisplayData()
        End Set
    End Property

    ''' <summary>
    ''' Gets retirement data first so LoadEmpFields sees the new employee's records, then runs
    ''' Search last so the mode and buttons reflect the newly loaded cross-reference.
    ''' </summary>
    Public Sub DisplayData()

        ' Sets a placeholder caption for the retirement-system label while the new data loads.
        qlRetSys.Text = "(RS: *)"
        GetRetMaster()

        LoadEmpFields()
        Search()

    End Sub

    ''' <summary>
    ''' Modes other than these three leave the buttons unchanged. Search calls EnableSaveAndDelete
    ''' after setting Mode, so these states are then refined by ID length and permissions.
    ''' </summary>
    Private Sub EnableSave()
        'disabled if the mode is not set 
        'disabled if the security disallows change or data entry
        Select Case Mode
            Case DATA_FORM_MODE.VIEW
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
            Case DATA_FORM_MODE.CHANGE
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
            Case DATA_FORM_MODE.ADD
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
        End Select
    End Sub

    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As DATA_FORM_MODE)
            'check against the security levels
            If value <> DATA_FORM_MODE.VIEW Then
                ' Any flag other than "W" forces VIEW. For example, a request for CHANGE with any
                ' other flag stores VIEW.
                If _MyLinkNode.SecurityFlag <> "W" Then
                    value = DATA_FORM_MODE.VIEW
                End If
            End If
            ' The stored mode is then shown in the status strip, and the save buttons are set to
            ' match it.
            _MyMode = value

            'set all of the form parameters and security
            DisplayMode()
            EnableSave()
        End Set
    End Property

    Public Property ID() As String
        Get
            Try
                ' Built fresh from the current SSN and mode rather than from _MyID. An SSN value S
                ' in CHANGE mode gives S followed by "CHANGE". If the read throws, Nothing is
                ' returned.
                Return CurrentEmployee.SSN & Mode.ToString
            Catch
                Return Nothing
            End Try
        End Get
        Set(ByVal value As String)
            _MyID = value
        End Set
    End Property

    Private Sub GetRetMaster()
        Dim searchParms As RetMaster.RetMasterSearchParms
        ' DoEvents in the wait loop below lets other UI events run, and one of them could call
        ' this again. This early return stops a second fetch from starting while one is still in
        ' progress.
        If (_IsSearching Or _IsProcessing) Then Return

        ' The search parameters are read, changed and assigned back as a whole, so the change
        ' takes effect whether the parameter type is a value type or a reference type.
        searchParms = _RetMaster.SearchParms
        searchParms.SSN = _CurrentEmployee.SSN
        searchParms.District = _CurrentEmployee.District
        searchParms.Status = "  "
        _RetMaster.SearchParms = searchParms

        Try
            ' The handler is attached before GetRecords starts, so a reply that arrives at once is
            ' still caught; RetMasterDataRcvd removes it.
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            ' Marks a fetch as pending so the wait loop below holds until the reply handler clears
            ' this flag.
            _IsSearching = True
            _IsProcessing = False

            StartProgress()
            _RetMaster.GetRecords(EntryPoint._MySocketProxy)

            ' Keeps the UI pumping messages until RetMasterDataRcvd has cleared both flags. The
            ' loop ends only in that handler, so DisplayData does not go on until the records are
            ' parsed.
            While _IsSearching Or _IsProcessing
                Application.DoEvents()
            End While

        Catch ex As Exception
            ' If the request throws, the handler is removed, the flags are cleared, and the array
            ' is left empty, so LoadEmpFields shows no retirement name.
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = False
            _IsProcessing = False
            _RetMasters = New D_RET_MASTER() {}
        Finally
            ' Fills the bar to 100 and starts the timer that hides it, whether the fetch succeeded
            ' or failed.
            CloseProgress(True)
        End Try

    End Sub

    Private Sub RetMasterDataRcvd()
        Dim rec As String
        Dim rm As D_RET_MASTER
        Dim Ctr As Integer = 0

        ' The handler is removed first, so any later notification without a new fetch does not
        ' parse again.
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        ' _IsProcessing is set before _IsSearching is cleared. The wait loop checks either flag,
        ' so it never sees both False while parsing is still under way.
        _IsProcessing = True
        _IsSearching = False

        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster

            ' An empty collection gives ReDim (-1), a zero-length array, so LoadEmpFields finds no
            ' retirement name. If reading or parsing the records throws, _RetMasters is left
            ' empty.
            ReDim _RetMasters(_RetMasterRecs.Count - 1)
            For Each rec In _RetMasterRecs
                rm = New D_RET_MASTER()
                ' Each raw record string is parsed using the data type reported by the server
                ' connection.
                rm = rm.FromString(rec, EntryPoint._MySocketProxy.ServerDataType)
                _RetMasters(Ctr) = rm
                Ctr += 1
            Next
        Catch
            _RetMasters = New D_RET_MASTER() {}
        End Try

        ' Clearing this flag releases the wait loop in GetRetMaster.
        _IsProcessing = False
        'no code executed after this completes!

    End Sub

#Region "Form Setup"

    ''' <summary>
    ''' Each menu item and its matching toolbar button receive the same named icon.
    ''' </summary>
    Private Sub SetupIcons()
        Me.Icon = GetTELTANORIcon("icoCONTACT24")

        SetupMenuAndButton(tsmSaveAndStay, tsbSaveAndStay, "icoDISJ24", Nothing)
        SetupMenuAndButton(tsmSaveAndReturn, tsbSaveAndReturn, "icoFLOPPY_RETURN24", Nothing)

        SetupMenuAndButton(tsmPrintScreen, tsbPrintScreen, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(tsmRefresh, tsbRefresh, "icoREFRESH24", Nothing)
        SetupMenuAndButton(tsmFirst, tsbFirst, "icoSTART24", Nothing)
        SetupMenuAndButton(tsmNext, tsbNext, "icoNEXT24", Nothing)
        SetupMenuAndButton(tsmPrevious, tsbPrevious, "icoPREVIOUS24", Nothing)
        SetupMenuAndButton(tsmLast, tsbLast, "icoLAST24", Nothing)

        SetupMenuAndButton(tsmDelete, tsbDelete, "icoDELETE24", Nothing)

    End Sub

    Private Sub SetupGender()
        qcboGender.Items.Clear()

        ' Each combo item shows the gender description and carries the code as its tag;
        ' LoadEmpFields later selects an item by that tag.
        Array.ForEach(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray, Sub(s) qcboGender.AddItem(GetGenderDescription(s), s))
    End Sub

    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        ' The manager builds the standard strips with every panel switched on and shows the strips
        ' in CHANGE mode until Mode is first set.
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Panels, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.CHANGE)

        Try
            Dim MessagePanel = _SSManager.MessagePanel
            Dim ProgressbarPanel = _SSManager.ProgressbarPanel
            Dim DataAccessModePanel = _SSManager.DataAccessModePanel

            ' Added first only so it can be set up, then re-added in the fixed order below once
            ' the strip has been cleared.
            Dim EmployeePanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(EmployeePanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(EmployeePanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            EmployeePanel.DisplayStyle = ToolStripItemDisplayStyle.Text

            ' DisplayEmployeeName looks up this key to update the panel text.
            EmployeePanel.Name = "EmployeePanel"
            EmployeePanel.AutoSize = True
            EmployeePanel.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            EmployeePanel.Text = "Employee Name"

            ' Rebuilds the upper strip as employee, message, progress and mode panels. If any step
            ' throws, the strip is left as the manager built it.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(EmployeePanel)
            _SSManager.UpperStatusStrip.Items.Add(MessagePanel)
            _SSManager.UpperStatusStrip.Items.Add(ProgressbarPanel)
            _SSManager.UpperStatusStrip.Items.Add(DataAccessModePanel)
        Catch ex As Exception

        End Try
        ' A placeholder until DisplayMode writes the real mode name.
        _SSManager.DataAccessModePanel.Text = "Change"

        ' The progress bar starts hidden in marquee style; StartProgress shows it.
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

        ' Both strips get the same light-blue background.
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)
    End Sub

#End Region

#Region "Progress Bar"

    Private Sub StartProgress()
        ' The value is reset while the bar is in Blocks style, then the bar is switched back to
        ' marquee and shown.
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True

    End Sub

    ''' <summary>
    ''' Peg=True shows a full bar briefly before the timer hides it. If any step throws, the bar is
    ''' hidden at once instead.
    ''' </summary>
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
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
    ''' A one-shot hide: the timer turns itself off on its first tick.
    ''' </summary>
    Private Sub tmrCloseProgress_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrCloseProgress.Tick
        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub

#End Region

#Region "Toolbar and Menu Clicks "

    ''' <summary>
    ''' Each navigation command is wired to both its menu item and its toolbar button.
    ''' </summary>
    Private Sub tsbLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmLast.Click, tsbLast.Click
        ShowLastEmployee()
    End Sub

    Private Sub tsbFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmFirst.Click, tsbFirst.Click
        ShowFirstEmployee()
    End Sub

    Private Sub tsbNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmNext.Click, tsbNext.Click
        ShowNextEmployee()
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmPrevious.Click, tsbPrevious.Click
        ShowPreviousEmployee()
    End Sub

    '-------------------------------------------------------------------------------
    Private Sub tsbPrintScreen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmPrintScreen.Click, tsbPrintScreen.Click
        DisplayStatus("")

        ' Prints the form's current screen contents.
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' Clearing qtbId raises TextChanged, which recomputes _IsDirty and the button states.
    ''' </summary>
    Private Sub ClearField()
        qtbId.Clear()
        qtbAuditID.Clear()
        qtbAuditDate.Clear()
        qtbAuditTime.Clear()
    End Sub
    Private Sub tsmClearScreen_Click(ByVal sender As Object, ByVal e As EventArgs)
        DisplayStatus("")
        ClearField()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub tsmSaveAndStay_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSaveAndStay.Click, tsbSaveAndStay.Click
        ' After a successful save, Search rereads the record, so _CurrentPXRF holds the new ID and
        ' the delete buttons follow permissions.
        If SaveData() Then
            _IsDirty = False
            Search()
            DisplayStatus("Save succeeded")
        End If
    End Sub
    Private Sub tsmSaveAndReturn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSaveAndReturn.Click, tsbSaveAndReturn.Click
        ' _IsDirty is cleared before Close, so FormClosing does not ask again about changes that
        ' were just saved.
        If SaveData() Then
            _IsDirty = False
            MessageBox.Show("Save succeeded")
            Me.Close()
        End If
    End Sub
    Private Function ValidateData() As Boolean
        'return true if ok to save current record
        'return false if there are any validation errors
        DisplayStatus("Validating Data ...")

        ' Without an SSN there is no record to save against.
        If CurrentEmployee.SSN Is Nothing Then
            DisplayStatus("no employee")
            Return False
        End If

        ' The trimmed text is written back to the box, which raises TextChanged before the format
        ' check.
        qtbId.Text = qtbId.Text.Trim()
        ' Requires exactly 10 digits 0-9. For example, "0012345678" passes and
        ' "12345" fails.
        If Not System.Text.RegularExpressions.Regex.IsMatch(qtbId.Text, "^[0-9]{10}\z") Then
            DisplayStatus("You must enter all 10 digits of the PERS ID")
            Return False
        End If

        'all OK
        DisplayStatus("")
        Return True
    End Function
    '-------------------------------------------------------------------------------
    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRefresh.Click, tsmRefresh.Click
        DisplayStatus("") 'User pressed search again, no need to nag them

        Search()
    End Sub

    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmClose.Click, tsbClose.Click
        Me.Close()
    End Sub
    '-------------------------------------------------------------------------------
    Private Sub Search()
        ' Clears the fields while the old record is still held. _CurrentPXRF is then dropped, so
        ' the button update that follows sees no record and an empty box, which turns delete and
        ' save off during the read.
        ClearField()
        _CurrentPXRF = Nothing
        EnableSaveAndDelete()

        ' With no employee, the form stays empty and the buttons stay off.
        If CurrentEmployee.SSN Is Nothing Then
            Exit Sub
        End If

        ' Reads the cross-reference keyed by the employee's SSN.
        _CurrentPXRF = GlobalServerCalls.GetDPERSIDXREF(EntryPoint._MySocketProxy, CurrentEmployee.SSN)

        With _CurrentPXRF.Value
            qtbId.Text = .PxrfPersId
            qtbAuditID.Text = .PxrfAuditId

            qtbAuditDate.Text = _CurrentPXRF.PXRF_AUDIT_DATE_AS_QSSDATESTRING
            qtbAuditTime.Text = _CurrentPXRF.PXRF_AUDIT_TIME_AS_TIMESTRING

            ' A blank ID means no record yet, so the form offers ADD if permitted. Otherwise it
            ' offers CHANGE if permitted. In both cases the Mode setter can still lower the result
            ' to VIEW.
            If BlankStringValue(.PxrfPersId) Then
                'nothing there. Check for Add
                If _AddAllowed Then
                    Mode = DATA_FORM_MODE.ADD
                Else
                    Mode = DATA_FORM_MODE.VIEW
                End If

            Else
                If _ChangeAllowed Then
                    Mode = DATA_FORM_MODE.CHANGE
                Else
                    Mode = DATA_FORM_MODE.VIEW
                End If
            End If

        End With
        ' Runs after Mode is set, because the Mode setter's EnableSave would otherwise leave save
        ' enabled whatever the ID length.
        EnableSaveAndDelete()
        ' Clears the dirty state left behind by ClearField and by filling the ID box, so the
        ' freshly loaded record counts as unchanged.
        _IsDirty = False

    End Sub

    ''' <summary>
    ''' Returns True only when the ID is found on a record that has an ID and belongs to a different
    ''' SSN. For example, an ID held by SSN A while B is current returns True; the same ID held by B
    ''' returns False.
    ''' </summary>
    Private Function XRefExistsForOtherEmp(ByVal id As String) As Boolean
        If CurrentEmployee.SSN Is Nothing Then Return False
        Dim result = GlobalServerCalls.GetDPERSIDXREF_BY_XREF(EntryPoint._MySocketProxy, id)
        'this reads the record by pxrf_pers_id (as opposed to the ssn)

        If result Is Nothing Then Return False
        'there is no record

        With result.Value
            'there is a record
            If .PxrfPersId Is Nothing Then Return False
            'no number

            If CurrentEmployee.SSN = .PxrfSsn Then Return False
            'here with PERSID associated with this SSN
            'there could be other SSNs associated with this PERSID, but those will get saved separately.

        End With

        Return True
        'its a dupicate

    End Function

    ''' <summary>
    ''' Save is allowed only when the box holds exactly 10 characters and the user has add
    ''' permission (no record yet) or change permission (record exists). For example, "12345" leaves
    ''' save off; digit content is checked later by ValidateData. Delete needs an existing ID and
    ''' delete permission.
    ''' </summary>
    Private Sub EnableSaveAndDelete()

        If _CurrentPXRF Is Nothing OrElse Trim(_CurrentPXRF.Value.PxrfPersId) = "" Then
            tsmDelete.Enabled = False
            tsbDelete.Enabled = False
            If _AddAllowed Then

                tsmSaveAndStay.Enabled = (qtbId.Text.Length = 10)
                tsbSaveAndStay.Enabled = tsmSaveAndStay.Enabled
                tsmSaveAndReturn.Enabled = tsmSaveAndStay.Enabled
                tsbSaveAndReturn.Enabled = tsmSaveAndStay.Enabled
                qtbId.Enabled = True
            Else
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                qtbId.Enabled = False
            End If
        Else
            If _ChangeAllowed Then
                tsmSaveAndStay.Enabled = (qtbId.Text.Length = 10)
                tsbSaveAndStay.Enabled = tsmSaveAndStay.Enabled
                tsmSaveAndReturn.Enabled = tsmSaveAndStay.Enabled
                tsbSaveAndReturn.Enabled = tsmSaveAndStay.Enabled
                qtbId.Enabled = True
            Else
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                qtbId.Enabled = False
            End If
            tsmDelete.Enabled = _DeleteAllowed
            tsbDelete.Enabled = _DeleteAllowed
        End If

    End Sub

    ''' <summary>
    ''' Static locals in an instance method are kept per form, so each form reads its security once;
    ''' later calls only redisplay the stored string when redisplay is True.
    ''' </summary>
    Private Sub GetUsersec(Optional ByVal redisplay As Boolean = False)
        Static HaveSecurity As Boolean
        Static usersec As String
        If HaveSecurity Then
            If redisplay Then
                DisplayUsersec(usersec)
            End If
            Exit Sub 'do not repeat everything
        End If

        HaveSecurity = True

        '-------------------------------------------------------------------------------------------
        ' Db Table RSSEC has ID field "RCA2PI"

        _AddAllowed = False
        _ChangeAllowed = False
        _DeleteAllowed = False

        ' The security string is looked up under the key "RCA2PI"; characters 1 to 3 grant add,
        ' change and delete.
        usersec = EntryPoint._SecuritySettings("RCA2PI")
        DisplayUsersec(usersec)
        ' A position grants its right when it holds "Y", a space, or nothing because the string is
        ' too short. For example, "NY" denies add and allows change and delete.
        If Mid(usersec, 1, 1) = "" OrElse Mid(usersec, 1, 1) = " " OrElse Mid(usersec, 1, 1) = "Y" Then
            _AddAllowed = True
        End If
        If Mid(usersec, 2, 1) = "" OrElse Mid(usersec, 2, 1) = " " OrElse Mid(usersec, 2, 1) = "Y" Then
            _ChangeAllowed = True
        End If
        If Mid(usersec, 3, 1) = "" OrElse Mid(usersec, 3, 1) = " " OrElse Mid(usersec, 3, 1) = "Y" Then
            _DeleteAllowed = True
        End If
        '-------------------------------------------------------------------------------------------
    End Sub


#End Region

#Region "Form Display/Navigation"
    Private Sub LoadEmpFields()
        StartProgress()

        ' The formatted SSN goes into a label whose visibility ShowHideSSN toggles.
        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)

        Dim avals(1) As String   'ssn, refnbr to client segment
        Dim empName As New Text.StringBuilder

        empName.Append(Employee.getDisplayedName(_CurrentEmployee))
        empName.Append(Space(5))
        avals(0) = ""
        avals(1) = ""
        ' Fills avals with the SSN and the client reference number, which are added after the name
        ' with five spaces before them.
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, avals)

        empName.Append(Trim(avals(0))) 'their SSN
        empName.Append(Space(1))
        empName.Append(Trim(avals(1))) 'their Ref Client Nbr
        DisplayEmployeeName(empName.ToString) 'updates the box in the status strip for who we are working on.

        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType

        ' Selects the gender item whose tag matches the employee's gender code, using the tags
        ' added in SetupGender.
        SelectByListItemTag(qcboGender, GenderInfoToString(_CurrentEmployee.Gender))

        Dim retname As String = ""
        ' Relies on GetRetMaster having left an array, parsed or empty. The first record with
        ' status "A" wins; if none has it, the field is blank.
        For Each rm In _RetMasters
            If rm.DrmStatus = "A" Then
                ' Parts are joined with single spaces, so "ANN", "B" and "CO" give "ANN B CO", and
                ' a blank middle initial leaves two spaces.
                retname = rm.DrmFirstName & " " & rm.DrmMidInit & " " & rm.DrmLastName
                Exit For

            End If
        Next
        qtxtRetireName.Text = retname

        CloseProgress(True)
    End Sub

    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            ' Looking up a missing key returns Nothing, so setting Text then throws; that
            ' exception is ignored here.
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName

        Catch ex As Exception
            'do Nothing

        End Try
    End Sub

    Private Sub ShowFirstEmployee()

        Dim CurrentEmployeePosition As Integer = -1
        Dim NewEmployeePosition As Integer = -1

        ' The strips are disabled during a move because DisplayData pumps messages with DoEvents,
        ' and a click could otherwise start a second move.
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                'we find the current employee in the pool to get his position, and retrieve the record from the array 
                CurrentEmployeePosition = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))

            Catch ex As Exception
                'someone deleted the array
            End Try


            ' The position stays -1 when the employee is not in the pool or the lookup threw, and
            ' then nothing moves.
            If CurrentEmployeePosition >= 0 Then 'found them
                ' In a pool of 5, an employee at index 3 moves to 0; the employee at index 0
                ' stays.
                If CurrentEmployeePosition = 0 Then
                    'we are the first emp. no further to go
                    NewEmployeePosition = -1
                Else
                    NewEmployeePosition = 0
                    ' The prompt appears only when changes could be saved, meaning the mode is not
                    ' VIEW and the ID was edited.
                    If Mode <> DATA_FORM_MODE.VIEW AndAlso _IsDirty Then
                        'save, no save, or cancel
                        Dim ans As DialogResult
                        ans = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        If ans = System.Windows.Forms.DialogResult.Yes Then
                            ' A successful save lets the move go ahead; the new employee's Search
                            ' then clears _IsDirty.
                            If SaveData() Then

                            Else
                                NewEmployeePosition = -1   'something went wrong, and we did not save.
                            End If
                        ElseIf ans = System.Windows.Forms.DialogResult.Cancel Then
                            NewEmployeePosition = -1
                        Else
                            ' Answering No throws away the edit so the move can go ahead.
                            ResetDirtyFlag()

                        End If
                    End If
                    If NewEmployeePosition >= 0 Then
                        ' Assigning the property reloads all data for the employee at the new
                        ' position.
                        CurrentEmployee = EDFromEmployeePoolArray(NewEmployeePosition)
                    End If

                End If

            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Me.Activate()
    End Sub

    Private Sub ShowPreviousEmployee()

        Dim CurrentEmployeePosition As Integer = -1
        Dim NewEmployeePosition As Integer = -1

        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                'we find the current employee in the pool to get his position, and retrieve the record from the array 
                CurrentEmployeePosition = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))

            Catch ex As Exception
                'someone deleted the array
            End Try


            If CurrentEmployeePosition >= 0 Then 'found them
                If CurrentEmployeePosition = 0 Then
                    'we are the first emp. no further to go
                    NewEmployeePosition = -1
                Else
                    ' In a pool of 5, index 3 moves to 2; index 0 stays. The same save prompt as
                    ' in ShowFirstEmployee comes next.
                    NewEmployeePosition = CurrentEmployeePosition - 1
                    'record before
                    If Mode <> DATA_FORM_MODE.VIEW AndAlso _IsDirty Then
                        'save, no save, or cancel
                        Dim ans As DialogResult
                        ans = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        If ans = System.Windows.Forms.DialogResult.Yes Then
                            If SaveData() Then

                            Else
                                NewEmployeePosition = -1   'something went wrong, and we did not save.
                            End If
                        ElseIf ans = System.Windows.Forms.DialogResult.Cancel Then
                            NewEmployeePosition = -1
                        Else
                            ResetDirtyFlag()

                        End If
                    End If
                    If NewEmployeePosition >= 0 Then
                        CurrentEmployee = EDFromEmployeePoolArray(NewEmployeePosition)
                    End If

                End If

            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Me.Activate()

    End Sub

    Private Sub ShowLastEmployee()


        Dim CurrentEmployeePosition As Integer = -1
        Dim NewEmployeePosition As Integer = -1

        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                'we find the current employee in the pool to get his position, and retrieve the record from the array 
                CurrentEmployeePosition = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))

            Catch ex As Exception
                'someone deleted the array
            End Try


            If CurrentEmployeePosition >= 0 Then 'found them
                ' In a pool of 5, any index from 0 to 3 moves to 4; the employee at index 4 stays.
                If CurrentEmployeePosition >= EmployeeLoader.EmployeePoolArray.Length - 1 Then
                    'we are the last emp. 
                    NewEmployeePosition = -1
                Else
                    NewEmployeePosition = EmployeeLoader.EmployeePoolArray.Length - 1
                    If Mode <> DATA_FORM_MODE.VIEW AndAlso _IsDirty Then
                        'save, no save, or cancel
                        Dim ans As DialogResult
                        ans = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        If ans = System.Windows.Forms.DialogResult.Yes Then
                            If SaveData() Then

                            Else
                                NewEmployeePosition = -1   'something went wrong, and we did not save.
                            End If
                        ElseIf ans = System.Windows.Forms.DialogResult.Cancel Then
                            NewEmployeePosition = -1
                        Else
                            ResetDirtyFlag()

                        End If
                    End If
                    If NewEmployeePosition >= 0 Then
                        CurrentEmployee = EDFromEmployeePoolArray(NewEmployeePosition)
                    End If

                End If

            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Me.Activate()


    End Sub
    Private Sub ShowNextEmployee()


        Dim CurrentEmployeePosition As Integer = -1
        Dim NewEmployeePosition As Integer = -1

        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                'we find the current employee in the pool to get his position, and retrieve the record from the array 
                CurrentEmployeePosition = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))

            Catch ex As Exception
                'someone deleted the array
            End Try


            If CurrentEmployeePosition >= 0 Then 'found them
                If CurrentEmployeePosition >= EmployeeLoader.EmployeePoolArray.Length - 1 Then
                    'we are the last emp. 
                    NewEmployeePosition = -1
                Else
                    ' In a pool of 5, index 3 moves to 4; index 4 stays because it is already
                    ' last.
                    NewEmployeePosition = CurrentEmployeePosition + 1
                    If Mode <> DATA_FORM_MODE.VIEW AndAlso _IsDirty Then
                        'save, no save, or cancel
                        Dim ans As DialogResult
                        ans = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                        If ans = System.Windows.Forms.DialogResult.Yes Then
                            If SaveData() Then

                            Else
                                NewEmployeePosition = -1   'something went wrong, and we did not save.
                            End If
                        ElseIf ans = System.Windows.Forms.DialogResult.Cancel Then
                            NewEmployeePosition = -1
                        Else
                            ResetDirtyFlag()

                        End If
                    End If
                    If NewEmployeePosition >= 0 Then
                        CurrentEmployee = EDFromEmployeePoolArray(NewEmployeePosition)
                    End If

                End If

            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Me.Activate()


    End Sub


    Private Sub btnSSN_Click(sender As Object, e As EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub
    ''' <summary>
    ''' Each click flips the SSN label's visibility and sets the button text to the opposite action.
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
    ''' Callers pass only indexes they have already checked against the pool's bounds.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        'given the position in the array, converts the element into a Emp_data record, 
        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function
#End Region

#Region "File"

    ''' <summary>
    ''' A saved numeric value is applied; a missing or non-numeric one is replaced with the form's
    ''' current value, so the next save has data.
    ''' </summary>
    Private Sub GetSettings()
        If IsNumeric(SettingsCARTPIFormLocationX) Then
            Me.Left = CInt(SettingsCARTPIFormLocationX)
        Else
            SettingsCARTPIFormLocationX = Me.Left.ToString
        End If

        If IsNumeric(SettingsCARTPIFormLocationY) Then
            Me.Top = CInt(SettingsCARTPIFormLocationY)
        Else
            SettingsCARTPIFormLocationY = Me.Top.ToString
        End If

        If IsNumeric(SettingsCARTPIFormWidth) Then
            Me.Width = CInt(SettingsCARTPIFormWidth)
        Else
            SettingsCARTPIFormWidth = Me.Width.ToString
        End If

        If IsNumeric(SettingsCARTPIFormHeight) Then
            Me.Height = CInt(SettingsCARTPIFormHeight)
        Else
            SettingsCARTPIFormHeight = Me.Height.ToString
        End If

        ' Only position is corrected, not size. With a working area from 0 to 1920, Left 1900
        ' exceeds 1860 (Right minus 60) and resets to 0, keeping at least 60 pixels reachable. The
        ' check uses the primary screen only.
        If Me.Left < My.Computer.Screen.WorkingArea.Left Then
            Me.Left = My.Computer.Screen.WorkingArea.Left
        End If
        If Me.Left > My.Computer.Screen.WorkingArea.Right - 60 Then
            Me.Left = My.Computer.Screen.WorkingArea.Left
        End If

        If Me.Top < My.Computer.Screen.WorkingArea.Top Then
            Me.Top = My.Computer.Screen.WorkingArea.Top
        End If
        If Me.Top > My.Computer.Screen.WorkingArea.Bottom - 60 Then
            Me.Top = My.Computer.Screen.WorkingArea.Top
        End If
    End Sub

#End Region

#Region "Processing /data validation"
    '-------------------------------------------------------------------------------------------------------------
    Private Sub EnableDisableEmployeeNavigation(ByVal disable As Boolean)
        ' disable=True turns off the Options and Window menus and every first/previous/next/last
        ' command; False turns them back on.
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

    Private Function SaveData() As Boolean
        'return true if save is successful
        'return false if save fails    
        If Not ValidateData() Then Return False

        ' Saving the ID that is already stored is refused, so no needless update is sent.
        If _CurrentPXRF IsNot Nothing AndAlso qtbId.Text = _CurrentPXRF.Value.PxrfPersId Then
            DisplayStatus("The ID has not been changed")
            Return False
        End If

        ' Stops an ID that already belongs to a different SSN, reporting it both in the status
        ' strip and in a dialog.
        If XRefExistsForOtherEmp(qtbId.Text.Trim) Then
            DisplayStatus("ID " & qtbId.Text.Trim & " is already in use by another employee")
            MessageBox.Show("ID " & qtbId.Text.Trim & " is already in use by another employee", "Save", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        'update and refresh display
        Dim PXRF As New GlobalServerCalls.DPERSIDXREF
        Dim upd As Boolean
        ' A new record is built from the SSN and the box text, with blank audit ID, no audit date
        ' and time zero.
        Dim pxrf_dn As New D_PERS_ID_XREF("")
        'should never get here with a non-numeric
        pxrf_dn.PxrfSsn0 = "0"
        pxrf_dn.PxrfSsn = CurrentEmployee.SSN
        pxrf_dn.PxrfPersId = qtbId.Text
        pxrf_dn.PxrfAuditId = Space(4)
        pxrf_dn.PxrfAuditDate = Nothing
        pxrf_dn.PxrfAuditTime = 0
        PXRF.Value = pxrf_dn

        DisplayStatus("Saving ...")
        ' The update is keyed by the employee's SSN. On failure, the error text comes from a
        ' shared field that this call sets.
        upd = GlobalServerCalls.UpdateDPERSIDXREF(EntryPoint._MySocketProxy, CurrentEmployee.SSN, PXRF)

        If upd Then
            DisplayStatus("Save succeeded")
        Else
            DisplayStatus(GlobalServerCalls._UpdateDPERSIDXREFResultErrorMsg)
            MessageBox.Show(GlobalServerCalls._UpdateDPERSIDXREFResultErrorMsg, "Save", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        Return upd
    End Function

#End Region


    ''' <summary>
    ''' Uses the link node's trimmed description when one is assigned, otherwise the built-in
    ''' default caption.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

#Region "Getting and Setting Status - Things Project Specific"

    Public Sub DisplayMode()
        ' Returns when the strips are not built yet, for example when Mode is assigned before Load
        ' runs.
        If _SSManager Is Nothing Then Return
        _SSManager.DataAccessModePanel.Text = ModeString(Mode)
    End Sub

    ''' <summary>
    ''' Logging and status display are in separate Try blocks, so a failure in logging does not stop
    ''' the message from being shown.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try

        Try
            If _SSManager Is Nothing Then Return
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Shows the raw security string in the status strip once the strips exist.
    ''' </summary>
    Public Sub DisplayUsersec(ByVal message As String)
        Try
            If _SSManager Is Nothing Then Return
            _SSManager.setUsersecString(message)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Used by the navigation prompts when the user chooses to discard changes.
    ''' </summary>
    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

#End Region

#Region "Window Menu"


    ''' <summary>
    ''' Each Window-menu command turns the current employee into an Employee object and asks the
    ''' loader to act on the data forms for this employee or for the others.
    ''' </summary>
    Private Sub tsmShowThis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmShowThis.Click
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmShowOthers.Click
        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpThis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCloseEmpThis.Click
        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpOthers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCloseEmpOthers.Click
        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeThis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeOthers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub


#End Region

    Private Sub tsmDelete_Click(sender As Object, e As EventArgs) Handles tsmDelete.Click, tsbDelete.Click
        ' Only Yes goes on; the dialog offers no Cancel.
        If MessageBox.Show("Delete ID?", "Delete ID", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        'just marks a record as logically deleted

        Dim rec = GlobalServerCalls.GetDPERSIDXREF(EntryPoint._MySocketProxy, CurrentEmployee.SSN)
        ' Rereads the record from the server rather than using _CurrentPXRF, then sets its Delete
        ' flag before writing it back.
        rec.Delete = True 'logically delete the record
        ' Written back through the same SSN-keyed update that SaveData uses.
        Dim ok = GlobalServerCalls.UpdateDPERSIDXREF(EntryPoint._MySocketProxy, CurrentEmployee.SSN, rec)
        If ok Then
            ' Search rereads the record, so the fields, mode and buttons show what the server now
            ' returns.
            Search()
            DisplayStatus("Record deleted")
        Else
            DisplayStatus("Deletion failed - " & GlobalServerCalls._UpdateDPERSIDXREFResultErrorMsg)

        End If

    End Sub

#Region "data entry record change tracking"
    ''' <summary>
    ''' With a loaded record, the form is dirty whenever the text differs from the stored ID; with
    ''' no record, whenever the box is not empty. For example, typing over a stored ID and then
    ''' restoring it clears the flag. The button update afterward lets typing the tenth character
    ''' enable save.
    ''' </summary>
    Private Sub qtbId_TextChanged(sender As Object, e As EventArgs) Handles qtbId.TextChanged
        If _CurrentPXRF IsNot Nothing Then
            If qtbId.Text = _CurrentPXRF.Value.PxrfPersId Then
                _IsDirty = False
            Else
                _IsDirty = True
            End If
        Else
            If qtbId.Text.Length = 0 Then
                _IsDirty = False
            Else
                _IsDirty = True
            End If
        End If
        EnableSaveAndDelete()


    End Sub


#End Region

End Class
