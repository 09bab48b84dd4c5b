' Shows the retirement-master records for the employee picked in the main window, hosting the
' ucRCA002 control and wiring its events to toolbar buttons, menu items, status-strip panels and a
' progress bar. Setting CurrentEmployee drives loading: it rebuilds the ID, disables saving,
' fetches D_RET_MASTER records through RetMaster while pumping the message loop until the reply
' handler clears the busy flags, then fills the header fields. The control reads the fetched array
' back through its GetRetMasters event, and saving, refreshing and row edits are handed to it.
' Navigation steps through EmployeeLoader's shared employee pool, and the Mode setter falls back
' to Inquire unless the link node's security flag is W.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.Databases.CONFIG
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases.HRSYS
Imports TELTANORSystem.Databases.PERSDB
Imports TELTANORSystem.QSSNETBase.ActiveObjectsSupport
Imports TELTANORSystem.QSSNETBase.TELTANORDialogQueryMgr
Imports TELTANORSystem.TELTANORNetBase.SSNClass
Imports TELTANORSystem.Databases.TELTANORDataSets
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Imports TELTANORSystem.TELTANORNetRestClients.RestClientforPERSMaster

''' <summary>
''' Mode reads _MyLinkNode.SecurityFlag whenever a value other than Inquire is assigned, so
''' MyLinkNode must be set before Mode. Mode should be set before CurrentEmployee so the ID built
''' there carries the final mode.
''' </summary>
Public Class frmRCA002
    ''' <summary>
    ''' One control instance per form, created with the form but only added to Controls during Load.
    ''' WithEvents lets the Handles clauses in the Raise Event region receive its notifications.
    ''' </summary>
    Friend WithEvents RCA002 As New ucRCA002
    ''' <summary>
    ''' Created in SetUpStatusStrips during Load. DisplayMode, DisplayStatus and DisplayUsersec test
    ''' it for Nothing, so calls made before Load, such as from the Mode setter, simply do nothing.
    ''' </summary>
    Private _SSManager As TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Used by LoadEmpFields to fetch the two reference strings that are appended after the
    ''' employee name in the status strip.
    ''' </summary>
    Private _SSNClass As New SSNClass

    Private _MyLinkNode As LinkNode
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

#Region "PinkModeCommunicationHandshake  "
    ''' <summary>
    ''' Shared by every instance of this form. A change raised by the highlighter, or the menu
    ''' toggle on any instance, updates the flag for all of them, and GetRequiredFields overwrites
    ''' it from the stored setting.
    ''' </summary>
    Private Shared _PinkON As Boolean

    'Value of _Pinkon will be set by the setPinkMode method 
    'of QSSNETBase.RequiredFieldsHighLighter.  Setting _PinkOn
    'to true during an Auto-HighLight turns on autohighlightingof 
    'blank required fields
    Shared Sub New()
        ' A shared constructor runs once, before the class is first used, so only one PinkChanged
        ' handler is attached no matter how many of these forms are opened.
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        ' Only records the flag. It does not repaint any open form; highlighting is applied in
        ' GetRequiredFields and in the menu toggle.
        _PinkON = pinkOn
    End Sub

#End Region

    Private Sub frmRCA002_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

    End Sub

    ''' <summary>
    ''' Stops the progress timer, then writes window placement and grid column widths before asking
    ''' about unsaved data, so these settings are stored even when the user cancels the close.
    ''' </summary>
    Private Sub frmRCA002_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        tmrCloseProgress.Enabled = False

        ' Only a window in the normal state is saved, so a minimized or maximized size never
        ' overwrites the stored placement.
        If Me.WindowState = FormWindowState.Normal Then _
              SaveFormLocSize(Me, SettingsRCA002FormLocSize)

        Call SaveColumnWidths()

        ' Unsaved data takes priority. When the control reports it dirty, the generic ConfirmClose
        ' prompt is shown and the uncommitted-edit question is skipped.
        If RCA002.IsDirty() Then
            ' Brings this form forward so the prompt appears over the window it refers to when
            ' several data forms are open.
            Me.BringToFront()
            Me.Focus()
            ' Setting e.Cancel keeps the form open; leaving without setting it lets the close go
            ' ahead.
            If Not ConfirmClose(Description(), "Confirm Closing ") Then
                e.Cancel = True
                Exit Sub
            End If
        ElseIf RCA002.IsEditUncommitted Then
            Me.BringToFront()
            Me.Focus()
            ' The extended MessageBox.Show call supplies its own caption for each button. Only a
            ' No result cancels the close; any other answer closes the form.
            If MessageBox.Show("Editing changes have not been committed." & vbCrLf &
                               "Do you want to close this form without committing and " &
                               "saving the changes?", "Closing",
                              MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                              MessageBoxDefaultButton.Button1, "OK", "Yes - Close Anyway", "No - Stay Here",
                              "Cancel", "Abort", "Retry", "Ignore", 330, Nothing,
                              ContentAlignment.TopLeft, ImageLayout.Center) = DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. The status strips must exist before anything shows status or progress,
    ''' placement and column widths are restored once the control has been added and sized, and the
    ''' employee is assigned last because that assignment starts the server fetch.
    ''' </summary>
    Private Sub frmRCA002_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpStatusStrips()
        SetupIcons()
        SetupGender()

        ' While the form is hidden, frm_Move does not save placement, so the repositioning done
        ' below and in GetSettings is not written back as a user move.
        Me.Visible = False

        With RCA002
            .Left = 0
            ' Places the control directly beneath the note label.
            .Top = lblNote.Top + lblNote.Height

        End With
        Me.Controls.Add(RCA002)

        ' The form size comes from the control's shared design size plus a fixed margin. The
        ' control gets that exact size before it is anchored, so from then on it stretches with
        ' the form.
        Dim sz As System.Drawing.Size = ucRCA002.MySize
        Me.Size = New System.Drawing.Size(sz.Width + 32, sz.Height + 190)
        RCA002.Width = sz.Width
        RCA002.Height = sz.Height

        RCA002.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        ' The group box width is derived from the control width, so this line has to follow the
        ' width assignment above.
        GroupBox1.Width = RCA002.Width - 28

        '============================================
        '     PINK MODE
        '============================================
        ' This routine checks for required fields.
        ' If switch SettingsAutoHighlightRequiredFields is turned on
        ' the routine will highlight (pink) all blank 
        ' required fields.  It does not alter background colors 
        ' that contain data.
        '==============================================
        Call GetRequiredFields()

        'disable DeleteAll  
        tsmDeleteAll.Enabled = False
        tsbDeleteAll.Enabled = False

        'disable deleterow
        tsmDeleteRow.Enabled = False
        tsbDeleteRow.Enabled = False

        ' Add and update also start disabled. The control turns them on later through its
        ' EnableAddRowButton and EnableUpdateRowButton events.
        tsmAddRow.Enabled = False
        tsbAddRow.Enabled = False

        tsmUpdateRow.Enabled = False
        tsbUpdateRow.Enabled = False


        ' EnableSSNBtn decides whether the button exists for use; clicking it runs ShowHideSSN,
        ' which flips the SSN caption's visibility.
        btnSSN.Enabled = EnableSSNBtn()

        ' Restores the saved window placement and grid column widths. It runs after the control
        ' has been added, so its grid is reachable.
        Call GetSettings()

        'Get the name set in the mainMDI form
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        ' Assigning the form's property runs DisplayData, which completes the fetch first.
        ' _RetMasters is therefore already filled when the control receives the same employee and
        ' asks for the records through GetRetMasters.
        RCA002.CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        RCA002.Focus()
    End Sub
    ''' <summary>
    ''' The caption is rebuilt on every paint. Exceptions are swallowed so a failure while building
    ''' it cannot interrupt painting.
    ''' </summary>
    Private Sub frmRCA002_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            SetupFormCaption(Me, Description(), GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub frmRCA002_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call Me.BringToFront()
    End Sub
    ''' <summary>
    ''' Saves placement after a drag or resize ends, but only in the normal window state.
    ''' </summary>
    Private Sub frm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If Me.WindowState = FormWindowState.Normal Then _
              SaveFormLocSize(Me, SettingsRCA002FormLocSize)
    End Sub
    ''' <summary>
    ''' Move also fires during setup. The Visible test keeps placement from being saved while Load
    ''' is still positioning the hidden form.
    ''' </summary>
    Private Sub frm_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        If Me.WindowState = FormWindowState.Normal AndAlso Me.Visible Then _
              SaveFormLocSize(Me, SettingsRCA002FormLocSize)
    End Sub
    'Pink Mode Routines
    Private Sub GetRequiredFields()
        ' Registers the control's required-field list with the shared highlighter, then applies
        ' the stored auto-highlight setting. This replaces whatever value the shared PinkChanged
        ' handler last stored in _PinkON.
        Dim c() As Control = RCA002.GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, c)

        'Call the globals routine that correspons to the auto highlight check
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub
    Private Sub tsmAutoHighlightRequiredFields_Click(sender As Object, e As EventArgs) Handles tsmAutoHighlightRequiredFields.Click
        DisplayStatus()
        ' Copies the menu item's checked state into the shared _PinkON flag and applies or removes
        ' highlighting on this form only.
        _PinkON = tsmAutoHighlightRequiredFields.Checked

        'For this form explicitly call the routine - 
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If


        'Call the globals routine that correspons to the auto highlight check 
        If tsmAutoHighlightRequiredFields.Checked Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub


    '===================setup references to parent==========================================
    Private _CallingNode As LinkNode
    Public Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal Value As LinkNode)
            _CallingNode = Value
        End Set
    End Property
    ''' <summary>
    ''' Shared by all instances. This class never changes the count itself; it only exposes it.
    ''' </summary>
    Private Shared _InstanceCount As Integer = 0
    Public Shared Property InstanceCount() As Integer
        Get
            Return _InstanceCount
        End Get
        Set(ByVal Value As Integer)
            _InstanceCount = Value
        End Set
    End Property
    '===============================================================================

    'Variables used to reference Me.Employee Data (_CurrentEmployee)
    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' Setting an employee is the single entry point for loading. It rebuilds the private ID from
    ''' the SSN and the current Mode, then calls DisplayData, which blocks until the server fetch
    ''' finishes and the header fields are filled.
    ''' </summary>
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal Value As Employee.EMP_DATA)
            _CurrentEmployee = Value
            ' The key is the SSN text followed directly by the enum name. For example, SSN "123"
            ' in Inquire mode gives "123Inquire".
            _MyID = Value.SSN & Me.Mode.ToString

            'Load screen here
            DisplayData()
        End Set
    End Property
    ''' <summary>
    ''' The save buttons are disabled on every reload; the control enables them again through
    ''' EnableSaveButton. Records are fetched before LoadEmpFields runs, because that routine reads
    ''' _RetMasters to fill the retiree name.
    ''' </summary>
    Public Sub DisplayData()


        'disable the save buttons
        tsmSaveAndReturn.Enabled = False
        tsbSaveAndReturn.Enabled = False
        tsmSaveAndStay.Enabled = False
        tsbSaveAndStay.Enabled = False

        qlRetSys.Text = "(RS: *)"

        GetRetMaster()

        LoadEmpFields()

    End Sub

    ''' <summary>
    ''' Create and Change enable both save commands, and Inquire disables them. Any other mode value
    ''' leaves the buttons as they are.
    ''' </summary>
    Private Sub EnableSave()
        Select Case Mode
            Case DATA_FORM_MODE.Create
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True

            Case DATA_FORM_MODE.Change
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True

            Case DATA_FORM_MODE.Inquire

                'disable the save buttons
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
        End Select
    End Sub
    Private _MyMode As DATA_FORM_MODE
    ''' <summary>
    ''' Any requested mode other than Inquire is downgraded to Inquire unless the link node's
    ''' SecurityFlag is W. The setter then updates the status-strip panel and the save buttons, so
    ''' the save commands always follow the effective mode.
    ''' </summary>
    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As DATA_FORM_MODE)

            'Ensure that all operators other than QSSETUP have an access level of inquire
            If Value <> TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Inquire AndAlso _
               _MyLinkNode.SecurityFlag <> "W" Then

                Value = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Inquire
            End If
            _MyMode = Value
            DisplayMode()    'Sets the mode in the status strip

            EnableSave()


        End Set
    End Property

    '====================================================
    'EmployeeLoader support routines
    '====================================================
    Private _IsSaved As Boolean
    Private _IsDirty As Boolean
    ''' <summary>
    ''' The getter builds the SSN plus mode name from current state each time and returns Nothing if
    ''' that throws. The setter writes _MyID, which the getter does not read.
    ''' </summary>
    Public Property ID() As String
        Get
            Try

                Return _CurrentEmployee.SSN & Mode.ToString
            Catch ex As Exception
                Return Nothing


            End Try
        End Get
        Set(ByVal Value As String)
            _MyID = Value

        End Set
    End Property
    Private _MyID As String


#Region "Tie this form to server functions"

    ''' <summary>
    ''' Client object for the retirement-master request. It carries the search parameters and raises
    ''' NotifyGetRecordsDone when the reply arrives; its records end up parsed in _RetMasters.
    ''' </summary>
    Private WithEvents _RetMaster As New RetMaster
    ''' <summary>
    ''' Rebuilt on each completed fetch. It stays Nothing until the first reply, a case
    ''' LoadEmpFields handles by iterating an empty array.
    ''' </summary>
    Private _RetMasters() As D_RET_MASTER
    ''' <summary>
    ''' Raw record strings from the last reply, one string per D_RET_MASTER.
    ''' </summary>
    Private _RetMasterRecs As Collection

    ''' <summary>
    ''' _IsSearching is True while the request is outstanding and _IsProcessing while the reply is
    ''' being parsed. GetRetMaster waits until both are False and will not start a new fetch while
    ''' either is set.
    ''' </summary>
    Private _IsSearching, _IsProcessing As Boolean

    ''' <summary>
    ''' Turns the asynchronous RetMaster request into a blocking call: it sets the search
    ''' parameters, attaches the completion handler, sends the request, and pumps messages until
    ''' RetMasterDataRcvd clears the flags. A call made while a fetch is still running does nothing,
    ''' so _RetMasters keeps its previous contents.
    ''' </summary>
    Private Sub GetRetMaster()
        DisplayStatus("Getting RM data ...")

        Dim rm As New RetMaster
        If Not (_IsSearching Or _IsProcessing) Then


            ' The parameters are read out, edited and written back as a whole. They filter by the
            ' employee's SSN and district, with Status set to two spaces.
            Dim searchParms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
            With searchParms
                .SSN = _CurrentEmployee.SSN
                .District = _CurrentEmployee.District
                .Status = "  "

            End With
            _RetMaster.SearchParms = searchParms
            Try

                ' The handler is added for each request and removed again in RetMasterDataRcvd or
                ' on failure, so it fires once per fetch and never accumulates.
                AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd

                ' Both flags are set before GetRecords so that the wait loop below has a state to
                ' wait on even if the reply arrives quickly.
                _IsSearching = True
                _IsProcessing = False
                Call StartProgress()

                _RetMaster.GetRecords(EntryPoint._MySocketProxy)

                'Wait for the return...
                While _IsSearching Or _IsProcessing
                    ' DoEvents keeps processing window messages while waiting, so other UI
                    ' handlers can run inside this loop. The flag check at the top of this routine
                    ' stops such a handler from starting a second fetch.
                    Application.DoEvents()
                End While
            Catch ex As Exception
                ' If sending fails, the handler is detached and both flags are cleared so the next
                ' fetch can start. _RetMasters keeps whatever it held before.
                RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
                _IsSearching = False
                _IsProcessing = False


            Finally
                ' Runs after both success and failure. It pegs the progress bar, starts the hide
                ' timer and clears the status message.
                Call CloseProgress()
                DisplayStatus("")

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Completion handler. It detaches itself, then converts each returned string into a
    ''' D_RET_MASTER using the socket proxy's ServerDataType. If reading Requested_RetMaster throws,
    ''' an empty collection is used; ReDim to -1 then yields a zero-length array rather than
    ''' Nothing. For example, three strings give ReDim(2) and fill indexes 0 to 2.
    ''' </summary>
    Private Sub RetMasterDataRcvd()
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        ' _IsProcessing is raised before _IsSearching is cleared, so the wait loop never sees both
        ' flags False while parsing is still to come.
        _IsProcessing = True
        _IsSearching = False

        'Get collection of returned d_ret_master records
        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster

        Catch
            'Continue ...
            _RetMasterRecs = New Collection
        End Try

        'Put each d_ret_master record into an array of d_ret_master structs
        Dim RetMaster As D_RET_MASTER
        Dim j As Integer = 0
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        For Each RetMasterstring As String In _RetMasterRecs
            RetMaster = New D_RET_MASTER
            RetMaster = RetMaster.FromString(RetMasterstring, EntryPoint._MySocketProxy.ServerDataType)
            _RetMasters(j) = RetMaster
            j += 1
        Next
        ' Clearing this flag last is what releases the wait loop in GetRetMaster.
        _IsProcessing = False

    End Sub

#End Region

#Region "Adjust setup"
    ''' <summary>
    ''' Each call passes a menu item, its matching toolbar button and an icon resource name to
    ''' SetupMenuAndButton.
    ''' </summary>
    Private Sub SetupIcons()

        'Application Icon
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")


        SetupMenuAndButton(tsmSaveAndStay, tsbSaveAndStay, "icoDISJ24", Nothing)
        SetupMenuAndButton(tsmSaveAndReturn, tsbSaveAndReturn, "icoFLOPPY_RETURN24", Nothing)
        SetupMenuAndButton(tsmPrintScreen, tsbPrintScreen, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(tsmClearScreen, tsbClearScreen, "icoERASE24", Nothing)
        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(tsmRefresh, tsbRefresh, "icoREFRESH24", Nothing)
        SetupMenuAndButton(tsmAddRow, tsbAddRow, "icoCREATE24", Nothing)
        SetupMenuAndButton(tsmUpdateRow, tsbUpdateRow, "icoCHECKSINGLE24", Nothing)
        SetupMenuAndButton(tsmDeleteRow, tsbDeleteRow, "icoDELETE24", Nothing)
        SetupMenuAndButton(tsmDeleteAll, tsbDeleteAll, "icoDELETEALL24", Nothing)

        SetupMenuAndButton(tsmFirst, tsbFirst, "icoSTART24", Nothing)
        SetupMenuAndButton(tsmNext, tsbNext, "icoNEXT24", Nothing)
        SetupMenuAndButton(tsmPrevious, tsbPrevious, "icoPREVIOUS24", Nothing)
        SetupMenuAndButton(tsmLast, tsbLast, "icoLAST24", Nothing)

        SetupMenuAndButton(tsmGridOutput, tsbGridOutput, "icoGRIDOUTPUT24", Nothing)
        SetupMenuAndButton(tsmEditRow, tsbEditRow, "icoUP24", Nothing)

    End Sub
    ''' <summary>
    ''' Fills the gender combo from the security manager's list of valid gender codes, passing each
    ''' code together with its description. LoadEmpFields later selects the entry by list-item tag,
    ''' using the string form of the employee's gender.
    ''' </summary>
    Private Sub SetupGender()
        qcboGender.Items.Clear()
        Array.ForEach(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray,
                                   Sub(s As String)


                                       qcboGender.AddItem(GetGenderDescription(s), s)

                                   End Sub)
    End Sub


    ''' <summary>
    ''' Points at the status manager's progress bar and is set in SetUpStatusStrips. StartProgress,
    ''' CloseProgress and the timer all rely on it having been set.
    ''' </summary>
    Dim tspProgress As ToolStripProgressBar

    ''' <summary>
    ''' Lets the status-strip manager build its standard strips, then rebuilds the upper strip so a
    ''' bold, bordered employee-name label comes first, followed by the manager's message, progress
    ''' and mode panels. The label is named EmployeePanel because DisplayEmployeeName looks it up by
    ''' that key. Any failure during the rebuild is swallowed, leaving the strip as it stands at
    ''' that point.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, True, _
                                     True, True, True, True, _
                                     True, _
                                     TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Standard, _
                                     TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Change)
        Try
            'keep a local copy of the built in status labels
            Dim tspMessage, _
                tspProgressPanel, _
                tspDamMode As ToolStripItem

            ' The built-in panels are captured before Items.Clear so they can be added back in the
            ' new order.
            tspMessage = _SSManager.MessagePanel
            tspProgressPanel = _SSManager.ProgressbarPanel
            tspDamMode = _SSManager.DataAccessModePanel


            'preempt the built in EmployeeName label
            'build an Employee name length permits)
            Dim tspEmployeeName As ToolStripItem
            ' On a StatusStrip, Items.Add with text creates a ToolStripStatusLabel, so the TryCast
            ' calls below yield a label whose border can be set.
            tspEmployeeName = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(tspEmployeeName, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(tspEmployeeName, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner


            'Format the Employee Name
            tspEmployeeName.DisplayStyle = ToolStripItemDisplayStyle.Text
            tspEmployeeName.Name = "EmployeePanel"
            tspEmployeeName.AutoSize = True
            tspEmployeeName.Font = New System.Drawing.Font("Tahoma", 8.25, System.Drawing.FontStyle.Bold)
            tspEmployeeName.Text = "Employee Name"

            'rePopulate the upperstatus strip with the new EmployeeName followed by the 
            'built-in message panel, progressbar and DamMode panels
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(tspEmployeeName)
            _SSManager.UpperStatusStrip.Items.Add(tspMessage)
            _SSManager.UpperStatusStrip.Items.Add(tspProgressPanel)
            _SSManager.UpperStatusStrip.Items.Add(tspDamMode)


        Catch ex As Exception
        End Try
        ' Initial text for the mode panel. DisplayMode replaces it whenever Mode is set after the
        ' strips exist.
        _SSManager.DataAccessModePanel.Text = "Change"


        ' Marquee style animates without a known percentage. The bar stays hidden until
        ' StartProgress shows it.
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

        'Set the status strip back color
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)


    End Sub
    ''' <summary>
    ''' Switching to Blocks, zeroing the value and switching back to Marquee restarts the bar from a
    ''' clean state after CloseProgress has left it pegged at 100 in Blocks style.
    ''' </summary>
    Private Sub StartProgress()

        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True

    End Sub
    ''' <summary>
    ''' Shows a full block bar, unless Peg is False, and starts tmrCloseProgress. The timer's Tick
    ''' hides the bar and stops itself, so completion stays visible until the first tick. If
    ''' anything throws here, the bar is hidden at once instead.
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
    Private Sub tmrCloseProgress_Tick(sender As Object, e As EventArgs) Handles tmrCloseProgress.Tick
        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub

    ''' <summary>
    ''' Each toolbar button shares one handler with its menu item, as do the other command pairs
    ''' below.
    ''' </summary>
    Private Sub tsbLast_Click(sender As Object, e As EventArgs) Handles tsbLast.Click, tsmLast.Click
        ShowLastEmployee()
    End Sub
    Private Sub tsbFirst_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click, tsmFirst.Click
        ShowFirstEmployee()
    End Sub
    Private Sub tsbNext_Click(sender As Object, e As EventArgs) Handles tsbNext.Click, tsmNext.Click
        ShowNextEmployee()
    End Sub
    Private Sub tsbPrevious_Click(sender As Object, e As EventArgs) Handles tsbPrevious.Click, tsmPrevious.Click
        ShowPreviousEmployee()
    End Sub
    Private Sub tsbPrintScreen_Click(sender As Object, e As EventArgs) Handles tsbPrintScreen.Click, tsmPrintScreen.Click
        DisplayStatus()

        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub
    Private Sub tsbEditRow_Click(sender As Object, e As EventArgs) Handles tsbEditRow.Click, tsmEditRow.Click
        DisplayStatus()
        RCA002.EditCurrentRow()
    End Sub
    Private Sub tsbAddRow_Click(sender As Object, e As EventArgs) Handles tsbAddRow.Click, tsmAddRow.Click
        DisplayStatus()
        RCA002.AddRow()
    End Sub
    ''' <summary>
    ''' Both delete-row commands call the control's RemoveRow.
    ''' </summary>
    Private Sub tsbRemoveRow_Click(sender As Object, e As EventArgs) Handles tsbDeleteRow.Click, tsmDeleteRow.Click
        DisplayStatus()
        RCA002.RemoveRow()
    End Sub
    Private Sub tsbUpdateRow_Click(sender As Object, e As EventArgs) Handles tsbUpdateRow.Click, tsmUpdateRow.Click
        DisplayStatus()
        RCA002.UpdateRow()
    End Sub
    Private Sub tsbDeleteAll_Click(sender As Object, e As EventArgs) Handles tsbDeleteAll.Click, tsmDeleteAll.Click
        DisplayStatus()
        RCA002.DeleteAll()
    End Sub
    Private Sub tsbGridOutput_Click(sender As Object, e As EventArgs) Handles tsbGridOutput.Click, tsmGridOutput.Click
        DisplayStatus()
        RCA002.GridOutput()
    End Sub
    ''' <summary>
    ''' Clears the control's input fields only; nothing is fetched again.
    ''' </summary>
    Private Sub tsmClearScreen_Click(sender As Object, e As EventArgs) Handles tsbClearScreen.Click, tsmClearScreen.Click
        DisplayStatus()
        RCA002.ClearField()
    End Sub
    ''' <summary>
    ''' Asks first when a grid edit is still uncommitted, and a No stops the save. On success the
    ''' fields are cleared and the control searches again with an empty argument to redisplay its
    ''' records, while the form's own dirty flag is left as it is.
    ''' </summary>
    Private Sub tsmSaveAndStay_Click(sender As Object, e As EventArgs) Handles tsbSaveAndStay.Click, tsmSaveAndStay.Click
        DisplayStatus("Saving ...")
        If RCA002.IsEditUncommitted Then
            If MessageBox.Show("Editing changes have not been committed." & vbCrLf _
                                & "Do you want save without committing the changes to the grid?", "Save",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1, "OK", "Yes - Save", "No - Don't Save",
                               "Cancel", "Abort", "Retry", "Ignore", 330, Nothing,
                               ContentAlignment.TopLeft, ImageLayout.Center) = DialogResult.No Then
                Exit Sub
            End If
        End If
        ' The control's SaveData reports success as True. On failure the text shown in the status
        ' strip and in the dialog is read from GlobalServerCalls._UpdateDMasterPERSResultErrorMsg.
        If RCA002.SaveData Then

            RCA002.ClearField()

            DisplayStatus("Save succeeded; refreshing record display ...")
            RCA002.Search("")
            DisplayStatus("Save succeeded")

        Else
            DisplayStatus(GlobalServerCalls._UpdateDMasterPERSResultErrorMsg)
            MessageBox.Show(GlobalServerCalls._UpdateDMasterPERSResultErrorMsg, "Save", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                            ContentAlignment.TopLeft, ImageLayout.Center)
        End If

    End Sub
    ''' <summary>
    ''' Uses the same confirmation and save as Save and Stay, but on success it clears the form's
    ''' dirty flag, confirms with a dialog and closes. FormClosing still checks the control's own
    ''' IsDirty, so the close completes without a prompt only if the control no longer reports
    ''' unsaved data.
    ''' </summary>
    Private Sub tsmSaveAndReturn_Click(sender As Object, e As EventArgs) Handles tsbSaveAndReturn.Click, tsmSaveAndReturn.Click
        DisplayStatus("Saving ...")
        If RCA002.IsEditUncommitted Then
            If MessageBox.Show("Editing changes have not been committed." & vbCrLf _
                                & "Do you want save without committing the changes to the grid?", "Save",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1, "OK", "Yes - Save", "No - Don't Save",
                               "Cancel", "Abort", "Retry", "Ignore", 330, Nothing,
                               ContentAlignment.TopLeft, ImageLayout.Center) = DialogResult.No Then
                Exit Sub
            End If

        End If
        If RCA002.SaveData Then

            ResetDirtyFlag()

            DisplayStatus("Save succeeded")
            MessageBox.Show("Save succeeded", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                            ContentAlignment.TopLeft, ImageLayout.Center)
            Me.Close()

        Else
            DisplayStatus(GlobalServerCalls._UpdateDMasterPERSResultErrorMsg)
            MessageBox.Show(GlobalServerCalls._UpdateDMasterPERSResultErrorMsg, "Save", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                            ContentAlignment.TopLeft, ImageLayout.Center)
        End If

    End Sub
    ''' <summary>
    ''' Follows the same precedence as closing: unsaved data is asked about first, otherwise an
    ''' uncommitted grid edit, and any No leaves everything as it is. It then clears the fields and
    ''' reruns the control's search, without refetching the retirement-master records held by the
    ''' form.
    ''' </summary>
    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsmRefresh.Click, tsbRefresh.Click
        DisplayStatus("")

        If RCA002.IsDirty Then
            Me.BringToFront()
            Me.Focus()
            If MessageBox.Show("Changes have not been saved." & vbCrLf &
                                "Do you want to refresh the data without saving " &
                                "the changes?",
                               "Refresh Data",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1,
                               "OK", "Yes - Refresh Anyway", "No - Don't Refresh",
                               "Cancel", "Abort", "Retry", "Ignore", 330, Nothing,
                               ContentAlignment.TopLeft, ImageLayout.Center) _
                                         = Windows.Forms.DialogResult.No Then

                Exit Sub

            End If
        ElseIf RCA002.IsEditUncommitted Then
            Me.BringToFront()
            Me.Focus()
            If MessageBox.Show("Editing changes have not been committed." & vbCrLf &
                                "Do you want to refresh the data without committing " &
                                "and saving the changes?", "Refresh Data",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1,
                               "OK", "Yes - Refresh Anyway", "No - Don't Refresh",
                               "Cancel", "Abort", "Retry", "Ignore", 330, Nothing,
                               ContentAlignment.TopLeft, ImageLayout.Center) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

        End If
        RCA002.ClearField()

        RCA002.Search("")
    End Sub
    Private Sub tsmClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click, tsmClose.Click
        Me.Close()
    End Sub

#End Region

#Region "       Raise Event"
    'raise the events
    Private Sub RCA002_CloseProgression() Handles RCA002.CloseProgression
        ' These handlers pass the control's events on to the form's progress bar, status panels
        ' and toolbar, keeping each menu item and button pair in step.
        CloseProgress()
    End Sub
    Private Sub RCA002_DisplayStatusMsg(msg As String) Handles RCA002.DisplayStatusMsg
        DisplayStatus(msg)
    End Sub
    Private Sub RCA002_DisplayUsersecMsg(msg As String) Handles RCA002.DisplayUsersecMsg
        DisplayUsersec(msg)
    End Sub
    Private Sub RCA002_EnableAddRowButton(enable As Boolean) Handles RCA002.EnableAddRowButton
        DisplayStatus()
        tsbAddRow.Enabled = enable
        tsmAddRow.Enabled = enable

    End Sub
    ''' <summary>
    ''' One flag governs both delete-row and delete-all, so delete-all is available exactly when
    ''' deleting a single row is.
    ''' </summary>
    Private Sub RCA002_EnableDeleteRowButton(enable As Boolean) Handles RCA002.EnableDeleteRowButton
        DisplayStatus()
        tsbDeleteRow.Enabled = enable
        tsmDeleteRow.Enabled = enable
        tsbDeleteAll.Enabled = enable
        tsmDeleteAll.Enabled = enable

    End Sub
    Private Sub RCA002_EnableEditRowButton(enable As Boolean) Handles RCA002.EnableEditRowButton
        tsbEditRow.Enabled = enable
        tsmEditRow.Enabled = enable

    End Sub
    Private Sub RCA002_EnableSaveButton(enable As Boolean) Handles RCA002.EnableSaveButton
        tsmSaveAndReturn.Enabled = enable
        tsbSaveAndReturn.Enabled = enable
        tsmSaveAndStay.Enabled = enable
        tsbSaveAndStay.Enabled = enable
    End Sub
    Private Sub RCA002_EnableUpdateRowButton(enable As Boolean) Handles RCA002.EnableUpdateRowButton
        DisplayStatus()
        tsbUpdateRow.Enabled = enable
        tsmUpdateRow.Enabled = enable

    End Sub
    ''' <summary>
    ''' The ByRef parameter lets the control pull the form's array. It receives the same array
    ''' reference: Nothing before the first reply, otherwise the latest parsed records.
    ''' </summary>
    Private Sub RCA002_GetRetMasters(ByRef rms() As TELTANORSystem.Databases.RETSYS.D_RET_MASTER) Handles RCA002.GetRetMasters
        rms = _RetMasters

    End Sub
    ''' <summary>
    ''' Only the Refresh menu item follows this flag; the toolbar refresh button is left unchanged.
    ''' </summary>
    Private Sub RCA002_SearchEnabled(Enabled As Boolean) Handles RCA002.SearchEnabled
        tsmRefresh.Enabled = Enabled
    End Sub
    Private Sub RCA002_StartProgression() Handles RCA002.StartProgression
        StartProgress()
    End Sub

#End Region


    '===================Load the data in each form ===================================================='

    Private Sub LoadEmpFields()
        'Populate the screen data from the data retrieved from the server
        StartProgress()

        'Display the SSN
        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)

        'Get the employee com_extref data and ssn_changes data
        Dim RT(1) As String
        ' The status-strip text is the display name, five spaces, then the two trimmed reference
        ' strings joined by one space. For example, name "A B" with references "X" and "Y" gives
        ' "A B     X Y". RT starts as two empty strings, so a missing reference only leaves
        ' blanks.
        Dim EmpBracket As System.Text.StringBuilder = New System.Text.StringBuilder
        EmpBracket.Append(Employee.getDisplayedName(_CurrentEmployee))
        EmpBracket.Append(Space(5))

        RT(0) = ""
        RT(1) = ""

        Call _SSNClass.GetSSN_ExtRef(_CurrentEmployee, RT)
        EmpBracket.Append(Trim(RT(0)))
        EmpBracket.Append(Space(1))
        EmpBracket.Append(Trim(RT(1)))
        DisplayEmployeeName(EmpBracket.ToString)

        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType

        ' Selects the combo entry whose tag matches the string form of the employee's gender,
        ' which matches the codes loaded by SetupGender.
        SelectByListItemTag(qcboGender, GenderInfoToString(_CurrentEmployee.Gender))

        Dim strRetireeName As String = ""
        ' The retiree name comes from the first record whose DrmStatus is A, joined as first name,
        ' middle initial and last name with single spaces; an empty initial therefore leaves two
        ' spaces. The If expression covers a fetch that never completed, and with no A record the
        ' field is blanked.
        For Each mst As D_RET_MASTER In If(_RetMasters, New D_RET_MASTER() {})
            If mst.DrmStatus = "A" Then
                strRetireeName = mst.DrmFirstName & " " & mst.DrmMidInit & " " & mst.DrmLastName
                Exit For
            End If
        Next

        qtxtRetireName.Text = strRetireeName


        CloseProgress()
    End Sub
    ''' <summary>
    ''' Looks up the label by the EmployeePanel key set in SetUpStatusStrips. If the strip or label
    ''' is missing, the name is silently not shown.
    ''' </summary>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName


        Catch ex As Exception

        End Try
    End Sub


#Region "Navigational functionality -- driven by the Employeecollection "


    ''' <summary>
    ''' Finds the current employee in EmployeeLoader.EmployeePoolArray with Array.IndexOf on an
    ''' Employee built from the structure, so a match depends on that type's equality. Outside
    ''' Inquire mode, unsaved changes prompt Yes/No/Cancel: Cancel, or _IsSaved being False after
    ''' SaveData, stays on the current record, and No clears the form's dirty flag. The menu and
    ''' tool strips are disabled throughout and re-enabled at LeaveMe on every path.
    ''' </summary>
    Private Sub ShowFirstEmployee()
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        Dim idx, match As Integer
        idx = -1
        match = -1
        If Not (EmployeeLoader.EmployeePoolArray Is Nothing) Then
            Try
                idx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
                'suppress any error and keep this at -1
            End Try

            ' The move happens only when the current employee is found and is not already first.
            ' For example, with five pooled employees and the current one at index 3, match
            ' becomes 0; at index 0, or when not found, nothing changes.
            If idx >= 0 AndAlso idx <> 0 Then
                match = 0
                If Not Me.Mode = DATA_FORM_MODE.Inquire Then
                    If _IsDirty OrElse RCA002.IsDirty Then
                        Dim answer As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                                                                     "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                                                                     ContentAlignment.TopLeft, ImageLayout.Center)
                        If answer = DialogResult.Yes Then
                            SaveData()
                            If Not _IsSaved Then GoTo LeaveMe
                        ElseIf answer = DialogResult.Cancel Then
                            GoTo LeaveMe
                        Else
                            ResetDirtyFlag()
                        End If
                    End If
                End If
                If match >= 0 Then
                    ' Assigning CurrentEmployee runs DisplayData, so the fetch and the header
                    ' refresh finish before the strips are re-enabled at LeaveMe.
                    CurrentEmployee = EDFromEmployeePoolArray(match)
                End If
            End If
        End If

LeaveMe:
        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Same flow as ShowFirstEmployee, but targets idx - 1. With the current employee at index 2 it
    ''' moves to 1; at index 0, or when not found, the record stays as it is.
    ''' </summary>
    Private Sub ShowPreviousEmployee()
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False


        Dim idx, match As Integer
        idx = -1
        match = -1
        If Not (EmployeeLoader.EmployeePoolArray Is Nothing) Then

            Try
                idx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))

            Catch ex As Exception
                'suppress any error and keep this at -1
            End Try

            'Test if this employee was found in the list and whether or 
            'not we are showing the first one
            If idx >= 0 AndAlso idx <> 0 Then
                match = idx - 1  'Yes, show the previous one
                If Not Me.Mode = DATA_FORM_MODE.Inquire Then
                    If _IsDirty OrElse RCA002.IsDirty Then
                        Dim answer As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                                                                     "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                                                                     ContentAlignment.TopLeft, ImageLayout.Center)
                        If answer = DialogResult.Yes Then
                            SaveData()
                            If Not _IsSaved Then GoTo LeaveMe
                        ElseIf answer = DialogResult.Cancel Then
                            GoTo LeaveMe
                        Else
                            ResetDirtyFlag()
                        End If
                    End If
                End If
                If match >= 0 Then
                    CurrentEmployee = EDFromEmployeePoolArray(match)
                End If

            End If
        End If

LeaveMe:
        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Same flow, but targets the last pool index. With five employees and the current one at index
    ''' 1, match is 4; when the current one is already last the test fails and nothing changes.
    ''' </summary>
    Private Sub ShowLastEmployee()
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        Dim idx, match As Integer
        idx = -1
        match = -1
        If Not (EmployeeLoader.EmployeePoolArray Is Nothing) Then
            Try
                idx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
                'suppress any error and keep this at -1
            End Try

            If idx >= 0 AndAlso idx < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                match = EmployeeLoader.EmployeePoolArray.Length - 1
                If Not Me.Mode = DATA_FORM_MODE.Inquire Then
                    If _IsDirty OrElse RCA002.IsDirty Then
                        Dim answer As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                                                                     "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                                                                     ContentAlignment.TopLeft, ImageLayout.Center)
                        If answer = DialogResult.Yes Then
                            SaveData()
                            If Not _IsSaved Then GoTo LeaveMe
                        ElseIf answer = DialogResult.Cancel Then
                            GoTo LeaveMe
                        Else
                            ResetDirtyFlag()
                        End If
                    End If
                End If
                If match >= 0 Then
                    CurrentEmployee = EDFromEmployeePoolArray(match)
                End If
            End If
        End If

LeaveMe:
        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Same flow, but targets idx + 1. The upper-bound test means the last employee has no next: of
    ''' five, index 4 stays put while index 2 moves to 3.
    ''' </summary>
    Private Sub ShowNextEmployee()
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False


        Dim idx, match As Integer
        idx = -1
        match = -1
        If Not (EmployeeLoader.EmployeePoolArray Is Nothing) Then

            Try
                idx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))

            Catch ex As Exception
                'suppress any error and keep this at -1
            End Try

            'Test if this employee was found in the list and whether or 
            'not we are showing the last one
            If idx >= 0 AndAlso idx < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                match = idx + 1  'Yes, show the next one
                If Not Me.Mode = DATA_FORM_MODE.Inquire Then
                    If _IsDirty OrElse RCA002.IsDirty Then
                        Dim answer As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                                                                     "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                                                                     ContentAlignment.TopLeft, ImageLayout.Center)
                        If answer = DialogResult.Yes Then
                            SaveData()
                            If Not _IsSaved Then GoTo LeaveMe
                        ElseIf answer = DialogResult.Cancel Then
                            GoTo LeaveMe
                        Else
                            ResetDirtyFlag()
                        End If
                    End If
                End If
                If match >= 0 Then
                    ' As in the other navigation routines, assigning CurrentEmployee reloads the
                    ' form before the strips are re-enabled.
                    CurrentEmployee = EDFromEmployeePoolArray(match)
                End If

            End If
        End If

LeaveMe:
        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Me.Activate()
    End Sub
#End Region

    Private Sub btnSSN_Click(sender As Object, e As EventArgs) Handles btnSSN.Click
        Call ShowHideSSN()
    End Sub
    ''' <summary>
    ''' Toggles the SSN caption's visibility and sets the button text to the action the next click
    ''' will perform.
    ''' </summary>
    Private Sub ShowHideSSN()
        'Make the admin ssn visible or not
        If lblSSNCaption.Visible Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub

    ''' <summary>
    ''' Converts the pooled employee at IDX to an EMP_DATA structure with Employee.ToStructure. IDX
    ''' must lie within the pool, which the navigation routines' bounds tests ensure.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        Dim e As New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)
        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function
#Region "StatusStrip Routines"
    ''' <summary>
    ''' Stores the grid's column count and each column's width as strings in the settings, resizing
    ''' the width array to match. For example, three columns of 80, 120 and 60 store the count "3"
    ''' and the widths "80", "120" and "60"; zero columns give an empty array.
    ''' </summary>
    Private Sub SaveColumnWidths()
        Dim i As Integer = RCA002.qgDetails.Columns.Count
        SettingsRCA002FormColCount = i.ToString
        ReDim SettingsRCA002FormColWidths(RCA002.qgDetails.Columns.Count - 1)
        For i = 0 To RCA002.qgDetails.Columns.Count - 1
            SettingsRCA002FormColWidths(i) = RCA002.qgDetails.Columns(i).Width.ToString
        Next
    End Sub
    Private Sub GetSettings()
        'set screen parameters
        Call SetupFormLocSize(Me, SettingsRCA002FormLocSize, False)

        'set grid column widths
        SetGridColumnWidths()
    End Sub
    ''' <summary>
    ''' A stored count of zero means nothing has been saved yet, so the current widths are saved
    ''' instead. Otherwise a column takes its stored width only when an entry exists at its index
    ''' and passes the numeric and size tests. For example, stored "90", "x" and "15" on four
    ''' columns: column 0 becomes 90, columns 1 and 2 keep their widths, and column 3 has no entry.
    ''' </summary>
    Private Sub SetGridColumnWidths()
        If CInt(SettingsRCA002FormColCount) > 0 Then
            For i As Integer = 0 To RCA002.qgDetails.Columns.Count - 1
                If i <= SettingsRCA002FormColWidths.Length - 1 Then
                    If IsNumeric(SettingsRCA002FormColWidths(i)) AndAlso CInt(SettingsRCA002FormColWidths(i)) > 20 Then      '20 represents minimum width of the column
                        RCA002.qgDetails.Columns(i).Width = CInt(SettingsRCA002FormColWidths(i))
                    End If
                End If
            Next
        Else
            SaveColumnWidths()
        End If
    End Sub
    ''' <summary>
    ''' Passing True disables the options, window and four navigation commands, both menu items and
    ''' toolbar buttons; passing False enables them again.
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
#Region "Special Code Functionality"

    Private Sub SaveData(Optional ByVal x() As String = Nothing)

    End Sub
    ''' <summary>
    ''' Uses the link node's trimmed description when a node is set, otherwise the built-in default
    ''' text. The result feeds the form caption and the close prompt.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return (_DEFAULTDESC)
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function
    Private _DEFAULTDESC As String = "Retirement Master (my|CalPERS) (CARTMP)"
#End Region

#Region "Additions to the Chained Interface: remained identical repeated here"

    Public Sub DisplayMode()
        'Title: Display Mode
        'Description: Shows the current data access mode (create, change, inquire)
        'in the status strip's data access mode panel.
        'Parameters: void
        'Returns: void

        If _SSManager Is Nothing Then Exit Sub

        _SSManager.DataAccessModePanel.Text = ModeString(Mode)
    End Sub

    Public Sub DisplayStatus(Optional ByVal message As String = "")
        'Title: display Status
        'Description: expects the message string and shows it in the status strip.
        'Parameters: message (optional) empty string causes a return to a Ready/Cursor Position message
        'Returns: void

        Try
            ' Logging and the strip update are wrapped in separate Try blocks, so a failure in one
            ' cannot stop the other.
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch
            'Dont blow program if logging doesnt work.
        End Try

        Try

            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
            'eat the error -- suppress trying to show message on non-existent form
        End Try

    End Sub
    Public Sub DisplayUsersec(ByVal msg As String)
        'Title;  DisplayNetUsersec
        'Description: Displays  the network-read usersec code under its agency user name on the statusstrip
        'Parameters: client LOGON CODE
        'Returns; void
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setUsersecString(msg)
        Catch ex As Exception
            'eat the error -- suppress trying to show message on non-existent form
        End Try
    End Sub

    ''' <summary>
    ''' Clears only the form's _IsDirty flag. The control keeps its own IsDirty, which FormClosing
    ''' and Refresh consult.
    ''' </summary>
    Public Sub ResetDirtyFlag()
        ' Title: Reset dirty flag
        'Description: sets the current forminstance's dirty flag to False
        'indicating that there are no unsaved changes
        'Parameters: void
        'Returns: void

        _IsDirty = False
    End Sub

#End Region
#Region "Window Menu Functionality"
    ''' <summary>
    ''' Each Window menu command converts the current employee back to an Employee and passes it to
    ''' the matching EmployeeLoader routine, either for this employee or for other employees.
    ''' </summary>
    Private Sub tsmShowThis_Click(sender As Object, e As EventArgs) Handles tsmShowThis.Click
        Call EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(Me.CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(sender As Object, e As EventArgs) Handles tsmShowOthers.Click
        Call EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(Me.CurrentEmployee))
    End Sub
    Private Sub tsmCloseEmpThis_Click(sender As Object, e As EventArgs) Handles tsmCloseEmpThis.Click
        Call EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(Me.CurrentEmployee))
    End Sub
    Private Sub tsmCloseEmpOthers_Click(sender As Object, e As EventArgs) Handles tsmCloseEmpOthers.Click
        Call EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(Me.CurrentEmployee))
    End Sub
    Private Sub tsmMinimizeThis_Click(sender As Object, e As EventArgs) Handles tsmMinimizeThis.Click
        Call EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(Me.CurrentEmployee))
    End Sub
    Private Sub tsmMinimizeOthers_Click(sender As Object, e As EventArgs) Handles tsmMinimizeOthers.Click
        Call EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(Me.CurrentEmployee))
    End Sub
    Private Sub RearrangeAllScreensToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        Call EmployeeLoader.RearrangeDataForms()
    End Sub

#End Region


    Private Sub tsmEditSelectedRow_Click(sender As Object, e As EventArgs) Handles tsbEditRow.Click, tsmEditRow.Click
        RCA002.EditCurrentRow()
    End Sub
End Class
