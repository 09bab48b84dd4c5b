' Edits the 10-digit ID that is cross-referenced to one employee's SSN, and shows read-only
' employee details plus the name from an active retirement master record. Assigning
' CurrentEmployee drives every refresh: DisplayData fetches the retirement master records and
' waits for an asynchronous callback, fills the employee fields, then Search reads the
' cross-reference and picks the access mode from the user's add and change rights. Typing in the
' ID box marks the form dirty and re-gates the save and delete controls. SaveData validates the
' ID, rejects an unchanged or duplicate one, then posts the record, while delete posts the fetched
' record flagged for deletion. Load reads the rights before it assigns the employee, because those
' flags decide the mode and which buttons are enabled.
Imports System.Text
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetRestClients.REST
Imports TELTANORSystem.TELTANORNetDatabases.STARS
Imports TELTANORSystem.TELTANORNetRestClients.RequestInfrastructure
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Implementations.TELTANORNetFramework.TELTANORTextBoxFramework

Public Class frmSTRSId

#Region "Private Class Members"

    Friend errorMsg As String
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared across all open instances of this form, so a toggle raised through
    ''' RequiredFieldsHighlighter.PinkChanged reaches every instance. GetRequiredFields and the menu
    ''' click also overwrite it.
    ''' </summary>
    Private Shared _PinkON As Boolean
    Private tspProgress As ToolStripProgressBar
    Private _SSNClass As New SSNClass
    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' Cross-reference record last read by Search for the current SSN. Nothing means no record is
    ''' loaded, and EnableSaveAndDelete, SaveData and qtbId_TextChanged all treat that as "no
    ''' existing ID".
    ''' </summary>
    Private _CurrentSXRF As GlobalServerCalls.DSTRSIDXREF
    Private _MyID As String
    Private _CallingNode As LinkNode
    Private Shared _InstanceCount As Integer = 0
    Private _MyMode As DATA_FORM_MODE
    Private _IsSaved As Boolean
    Private _IsDirty As Boolean
    ''' <summary>
    ''' Shared by GetRetMaster and RetMasterDataRcvd. Its search parameters are reused from call to
    ''' call, and only SSN, district and status are overwritten.
    ''' </summary>
    Private WithEvents _RetMaster As New RetMaster()
    ''' <summary>
    ''' Parsed retirement master records for the current employee, rebuilt by each
    ''' RetMasterDataRcvd. LoadEmpFields scans them for the active record's name.
    ''' </summary>
    Private _RetMasters() As D_RET_MASTER
    Private _RetMasterRecs As Collection
    ''' <summary>
    ''' Handshake for the asynchronous retirement master fetch. _IsSearching stays True until the
    ''' callback arrives, _IsProcessing stays True while the callback parses, and GetRetMaster waits
    ''' until both are False.
    ''' </summary>
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean
    ''' <summary>
    ''' Rights read once per instance by GetUsersec. They stay False until then, which keeps save,
    ''' delete and ID entry disabled.
    ''' </summary>
    Private _AddAllowed As Boolean
    Private _ChangeAllowed As Boolean
    Private _DeleteAllowed As Boolean

    Private Const _DEFAULTDESC As String = "Employee STRS ID (CalSTRS) (STRSId)"

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Runs once for the type, not once per form, so the PinkChanged handler is attached a single
    ''' time and updates the shared flag for every instance.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged,
            AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    Public Property MyLinkNode As LinkNode
        Set(value As LinkNode)
            _MyLinkNode = value
        End Set
        Get
            Return _MyLinkNode
        End Get
    End Property

    Private Sub frmSTRSId_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' Position and size are written to the settings that GetSettings reads back, before the dirty
    ''' check, so the geometry is stored even when the user then cancels the close.
    ''' </summary>
    Private Sub frmSTRSId_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        tmrCloseProgress.Enabled = False
        SettingsCARTPIFormLocationX = Left.ToString
        SettingsCARTPIFormLocationY = Top.ToString
        SettingsCARTPIFormWidth = Width.ToString
        SettingsCARTPIFormHeight = Height.ToString
        ' Unsaved ID edits need confirmation. A refusal sets e.Cancel, and the form stays open
        ' with its edits.
        If _IsDirty Then
            Me.BringToFront()
            Me.Focus()
            If Not ConfirmClose(Description, "Confirm Closing ") Then
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. Rights must be read before CurrentEmployee is assigned, because the
    ''' assignment runs Search, which picks the mode and the button states from those rights. The
    ''' gender list must be filled before LoadEmpFields selects the employee's gender in it.
    ''' </summary>
    Private Sub frmSTRSId_Load(sender As Object, e As EventArgs) Handles Me.Load
        SetUpStatusStrips()
        GetUsersec(True)
        SetupIcons()
        SetupGender()
        GetRequiredFields()
        GetSettings()
        btnSSN.Enabled = EnableSSNBtn()
        CurrentEmployee = _mainForm.SelectedEmployee
        LoadEmpFields()
    End Sub


    ''' <summary>
    ''' The caption is rebuilt on every paint from Description and the district string. Any failure
    ''' is swallowed so that painting continues.
    ''' </summary>
    Private Sub frmSTRSId_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
        End Try


    End Sub

    Private Sub frmSTRSId_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Collects the form's direct child controls that are visible, are not a TELTANORLabel, and
    ''' have a string Tag that trims to "R", and registers them as required fields. It then
    ''' highlights or clears them according to the saved setting. For example, a text box tagged " R
    ''' " counts, while one tagged "r" or holding a non-string tag does not.
    ''' </summary>
    Friend Sub GetRequiredFields()
        Dim controlsArray() As Control = Nothing
        Dim idx As Integer = 0
        For Each ctl As Control In Controls
            If ctl.Tag IsNot Nothing Then
                If ctl.GetType IsNot GetType(TELTANORLabel) Then
                    If ctl.Visible Then
                        If ctl.Tag.GetType Is GetType(String) Then
                            If Trim(DirectCast(ctl.Tag, String)) = "R" Then
                                ' The array grows by one slot per match. With no matches it stays
                                ' Nothing when it is passed to RegisterForm.
                                ReDim Preserve controlsArray(idx)
                                controlsArray(idx) = ctl
                                idx += 1
                            End If
                        End If
                    End If
                End If
            End If
        Next

        RequiredFieldsHighlighter.RegisterForm(Me, controlsArray)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' The menu item's checked state becomes the shared highlight flag and is applied to this form
    ''' at once.
    ''' </summary>
    Private Sub tsmAutoHighlightRequiredFields_Click(sender As Object, e As EventArgs) Handles tsmAutoHighlightRequiredFields.Click
        DisplayStatus("")

        _PinkON = tsmAutoHighlightRequiredFields.Checked
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
        If tsmAutoHighlightRequiredFields.Checked Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    Public Property CallingNode As LinkNode
        Set(value As LinkNode)
            _CallingNode = value
        End Set
        Get
            Return _CallingNode
        End Get
    End Property


    Public Shared Property InstanceCount As Integer
        Set(value As Integer)
            _InstanceCount = value
        End Set
        Get
            Return _InstanceCount
        End Get
    End Property

    ''' <summary>
    ''' Assigning an employee is the single refresh path. It records the SSN-plus-mode key and calls
    ''' DisplayData, which fetches and redisplays everything for that employee.
    ''' </summary>
    Public Property CurrentEmployee As Employee.EMP_DATA
        Set(value As Employee.EMP_DATA)
            _CurrentEmployee = value
            _MyID = value.SSN & Mode.ToString
            DisplayData()

        End Set
        Get
            Return _CurrentEmployee
        End Get
    End Property

    ''' <summary>
    ''' The "(RS: *)" marker is set first. The retirement records must be loaded before
    ''' LoadEmpFields reads _RetMasters. Search runs last, so the mode it sets reflects the record
    ''' it finds.
    ''' </summary>
    Public Sub DisplayData()
        qlRetSys.Text = "(RS: *)"
        GetRetMaster()
        LoadEmpFields()
        Search()
    End Sub

    ''' <summary>
    ''' Sets the four save controls from the mode alone. Search then calls EnableSaveAndDelete,
    ''' which can disable them again based on rights and ID length.
    ''' </summary>
    Private Sub EnableSave()
        Select Case Mode
            Case DATA_FORM_MODE.ADVANCED_DATA_ACCESS_MODE
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
            Case DATA_FORM_MODE.ENTRY_DATA_ACCESS_MODE
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
            Case DATA_FORM_MODE.INQUIRY_ACCESS_MODE
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Any mode other than inquiry is downgraded to inquiry unless the link node's SecurityFlag is
    ''' "W". For example, Search asking for entry mode on a node flagged anything else ends in
    ''' inquiry mode. After storing the mode, the setter refreshes the status-strip panel and the
    ''' save controls.
    ''' </summary>
    Public Property Mode As DATA_FORM_MODE
        Set(value As DATA_FORM_MODE)
            If value <> DATA_FORM_MODE.INQUIRY_ACCESS_MODE AndAlso _MyLinkNode.SecurityFlag <> "W" Then
                value = DATA_FORM_MODE.INQUIRY_ACCESS_MODE
            End If
            _MyMode = value
            DisplayMode()
            EnableSave()

        End Set
        Get
            Return _MyMode
        End Get
    End Property

    Public Property ID As String
        Set(value As String)
            _MyID = value
        End Set
        Get
            ' Builds the key from the current employee's SSN and the mode, and returns Nothing if
            ' that throws.
            Try
                Return CurrentEmployee.SSN & Mode.ToString
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
    End Property

    ''' <summary>
    ''' Fetches the employee's retirement master records and blocks until the callback has parsed
    ''' them. It pumps window messages with Application.DoEvents so the UI and the callback keep
    ''' running. A call made while a fetch is already in progress returns at once.
    ''' </summary>
    Private Sub GetRetMaster()
        Dim tmpRetMaster As New RetMaster()
        If _IsSearching = True Or _IsProcessing = True Then Exit Sub
        Dim retMasterParms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        retMasterParms.SSN = _CurrentEmployee.SSN
        retMasterParms.District = _CurrentEmployee.District
        ' Status is sent as two spaces rather than as a specific status code.
        retMasterParms.Status = "  "
        _RetMaster.SearchParms = retMasterParms

        Try
            ' The handler is attached before GetRecords so that a completion raised during the
            ' call is not missed. RetMasterDataRcvd detaches it itself.
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = True
            _IsProcessing = False
            StartProgress()
            _RetMaster.GetRecords(_MySocketProxy)
            ' Exits only after RetMasterDataRcvd has set _IsSearching to False and then cleared
            ' _IsProcessing at the end of parsing.
            While _IsSearching = True Or _IsProcessing = True
                Application.DoEvents()
            End While
        Catch ex As Exception
            ' If starting the fetch throws, the handler is detached and both flags are cleared so
            ' that later fetches are not blocked.
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = False
            _IsProcessing = False
        Finally
            CloseProgress()
        End Try
    End Sub

    ''' <summary>
    ''' Completion handler. It detaches itself, then swaps _IsSearching for _IsProcessing so
    ''' GetRetMaster keeps waiting during parsing. Each returned string becomes a D_RET_MASTER using
    ''' the proxy's server data type. If reading the results throws, an empty collection is used and
    ''' the message is shown.
    ''' </summary>
    Private Sub RetMasterDataRcvd()
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        _IsProcessing = True
        _IsSearching = False
        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch ex As Exception
            _RetMasterRecs = New Collection
            DisplayStatus(ex.Message)
        End Try

        Dim myRec As D_RET_MASTER
        Dim idx As Integer = 0

        ' Sized to the record count, so 3 strings give indexes 0 to 2 and zero records give an
        ' empty array.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)

        For Each str As String In _RetMasterRecs
            myRec = New D_RET_MASTER
            myRec = myRec.FromString(str, _MySocketProxy.ServerDataType)
            _RetMasters(idx) = myRec
            idx += 1
        Next
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Sets the form icon and gives each menu item and its toolbar button a shared icon name.
    ''' </summary>
    Private Sub SetupIcons()
        Icon = GetTELTANORIcon("icoCONTACT24")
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

    ''' <summary>
    ''' Each valid gender code from the user security entries is added with its description as
    ''' display text and the code as item tag, so LoadEmpFields can select by code.
    ''' </summary>
    Private Sub SetupGender()
        qcboGender.Items.Clear()

        Array.ForEach(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray(),
                      Sub(s As String)

                          Me.qcboGender.AddItem(GetGenderDescription(s), s)
                      End Sub)
    End Sub

#End Region

#Region "Implements TELTANORSystem.TELTANORNetBase.StatusStripManagement"

    Private _SSManager As TELTANORStatusStripManager

    ''' <summary>
    ''' Creates the status strip manager, then rebuilds the upper strip in this order: employee
    ''' name, message, progress, data access mode. The new panel is named "EmployeePanel" so
    ''' DisplayEmployeeName can find it. A failure during the rebuild is ignored.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True,
                                     True, True, True, True,
                                     TELTANOREnumerations.TELTANORStatusStripMode.Standard,
                                     DATA_FORM_MODE.ENTRY_DATA_ACCESS_MODE)

        Try
            Dim mp As ToolStripItem = _SSManager.MessagePanel
            Dim pp As ToolStripItem = _SSManager.ProgressbarPanel
            Dim dp As ToolStripItem = _SSManager.DataAccessModePanel

            Dim ep As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(ep, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(ep, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            ep.DisplayStyle = ToolStripItemDisplayStyle.Text
            ep.Name = "EmployeePanel"
            ep.AutoSize = True
            ep.Font = New Font("Tahoma", 8.25F, FontStyle.Bold)
            ep.Text = "Employee Name"
            ' Clearing and re-adding puts the employee panel first. The other three items were
            ' captured in locals beforehand so they can be added back.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(ep)
            _SSManager.UpperStatusStrip.Items.Add(mp)
            _SSManager.UpperStatusStrip.Items.Add(pp)
            _SSManager.UpperStatusStrip.Items.Add(dp)
        Catch ex As Exception

        End Try


        _SSManager.DataAccessModePanel.Text = "Change"
        ' The progress bar starts hidden in marquee style. StartProgress shows it, and
        ' CloseProgress switches it to a solid bar.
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
        _SSManager.LowerStatusStrip.BackColor =
            Color.FromArgb(CType(CType(255, Byte), Integer),
                           CType(CType(181, Byte), Integer),
                           CType(CType(207, Byte), Integer),
                           CType(CType(248, Byte), Integer))
        _SSManager.UpperStatusStrip.BackColor =
            Color.FromArgb(CType(CType(255, Byte), Integer),
                           CType(CType(181, Byte), Integer),
                           CType(CType(207, Byte), Integer),
                           CType(CType(248, Byte), Integer))
    End Sub

    Private Sub StartProgress()
        ' The value is reset while the bar is in Blocks style, then marquee style and visibility
        ' are restored for the new operation.
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True
    End Sub

    ''' <summary>
    ''' Switches to a solid bar, fills it to 100 unless Peg is False, and enables tmrCloseProgress.
    ''' If anything fails, the bar is hidden and the timer stopped instead.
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
    End Sub

#End Region

#Region "Options Menu Code"

    ''' <summary>
    ''' Each navigation handler serves both the menu item and the toolbar button.
    ''' </summary>
    Private Sub tsbLast_Click(sender As Object, e As EventArgs) Handles tsmLast.Click, tsbLast.Click
        ShowLastEmployee()
    End Sub
    Private Sub tsbFirst_Click(sender As Object, e As EventArgs) Handles tsmFirst.Click, tsbFirst.Click
        ShowFirstEmployee()
    End Sub
    Private Sub tsbNext_Click(sender As Object, e As EventArgs) Handles tsmNext.Click, tsbNext.Click
        ShowNextEmployee()
    End Sub
    Private Sub tsbPrevious_Click(sender As Object, e As EventArgs) Handles tsmPrevious.Click, tsbPrevious.Click
        ShowPreviousEmployee()
    End Sub

    Private Sub tsbPrintScreen_Click(sender As Object, e As EventArgs) Handles tsmPrintScreen.Click, tsbPrintScreen.Click
        DisplayStatus("")
        PrintForm(Me, True, True)
    End Sub

    Private Sub ClearField()
        qtbId.Clear()
        qtbAuditID.Clear()
        qtbAuditDate.Clear()
        qtbAuditTime.Clear()
    End Sub

    Private Sub tsmClearScreen_Click(sender As Object, e As EventArgs)
        DisplayStatus("")
        ClearField()
    End Sub

    ''' <summary>
    ''' After a successful save the form re-reads the record, so the fields show what the server now
    ''' holds and the mode and buttons match an existing ID.
    ''' </summary>
    Private Sub tsmSaveAndStay_Click(sender As Object, e As EventArgs) Handles tsmSaveAndStay.Click, tsbSaveAndStay.Click
        If SaveData() Then
            _IsDirty = False
            Search()
            DisplayStatus("Save succeeded")
        End If

    End Sub
    Private Sub tsmSaveAndReturn_Click(sender As Object, e As EventArgs) Handles tsmSaveAndReturn.Click, tsbSaveAndReturn.Click

        ' Closes only when SaveData succeeds; otherwise the typed ID stays and SaveData has
        ' already shown the error. The dirty flag is cleared first so FormClosing does not ask for
        ' confirmation.
        If SaveData() Then
            _IsDirty = False
            MessageBox.Show("Save succeeded", "", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                            ContentAlignment.TopLeft, ImageLayout.Center)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Requires a loaded employee and an ID box that is numeric and exactly 10 characters long. For
    ''' example, "123456789" fails on length, "12345678AB" fails as non-numeric, and "1234567890"
    ''' passes.
    ''' </summary>
    Private Function ValidateData() As Boolean
        Dim retVal As Boolean
        DisplayStatus("Validating Data ...")
        If CurrentEmployee.SSN Is Nothing Then
            DisplayStatus("no employee")
            retVal = False
        Else
            If Not IsNumeric(qtbId.Text) OrElse qtbId.Text.Length <> 10 Then
                DisplayStatus("You must enter all 10 digits of the STRS ID")
                retVal = False
            Else
                DisplayStatus("")
                retVal = True
            End If
        End If
        Return retVal
    End Function

    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsmRefresh.Click, tsbRefresh.Click
        DisplayStatus("")
        Search()
    End Sub

    Private Sub tsmClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click, tsbClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Clears the fields and _CurrentSXRF first, so an empty lookup leaves no stale ID, then reads
    ''' the cross-reference for the SSN. A blank stored ID means adding (advanced mode if add is
    ''' allowed). An existing ID means changing (entry mode if change is allowed). Otherwise the
    ''' form goes to inquiry mode.
    ''' </summary>
    Private Sub Search()
        ClearField()
        _CurrentSXRF = Nothing
        EnableSaveAndDelete()
        If _CurrentEmployee.SSN Is Nothing Then
        Else
            _CurrentSXRF = GlobalServerCalls.GetDSTRSIDXREF(_MySocketProxy, _CurrentEmployee.SSN)
            With _CurrentSXRF.Value
                ' Setting the text raises qtbId_TextChanged, which can mark the form dirty. That
                ' is why the flag is cleared at the end.
                qtbId.Text = .SxrfStrsId
                qtbAuditID.Text = .SxrfAuditId
                qtbAuditDate.Text = _CurrentSXRF.SXRF_AUDIT_DATE_AS_QSSDATESTRING
                qtbAuditTime.Text = _CurrentSXRF.SXRF_AUDIT_TIME_AS_TIMESTRING

                If BlankStringValue(.SxrfStrsId) Then
                    If _AddAllowed Then
                        Mode = DATA_FORM_MODE.ADVANCED_DATA_ACCESS_MODE
                    Else
                        Mode = DATA_FORM_MODE.INQUIRY_ACCESS_MODE
                    End If
                Else
                    If _ChangeAllowed Then
                        Mode = DATA_FORM_MODE.ENTRY_DATA_ACCESS_MODE
                    Else
                        Mode = DATA_FORM_MODE.INQUIRY_ACCESS_MODE
                    End If
                End If

            End With
            ' Runs again after the mode is set, because the Mode setter's EnableSave enables save
            ' by mode alone. This call reapplies the rights and the 10-character check.
            EnableSaveAndDelete()
            _IsDirty = False
        End If

    End Sub

    ''' <summary>
    ''' Looks the ID up in the cross-reference and returns True only when a record exists, has an
    ''' ID, and belongs to a different SSN. For example, an ID held by SSN A gives False while
    ''' editing A, since that is an update, but True while editing B. With no loaded employee it
    ''' returns False without a lookup.
    ''' </summary>
    Private Function XRefExistsForOtherEmp(id As String) As Boolean
        Dim retVal As Boolean
        If _CurrentEmployee.SSN Is Nothing Then
            retVal = False
        Else
            Dim tmp As GlobalServerCalls.DSTRSIDXREF = GlobalServerCalls.GetDSTRSIDXREF_BY_XREF(_MySocketProxy, id) 'ID XREF
            If tmp Is Nothing Then
                retVal = False
            Else
                With tmp.Value
                    If .SxrfStrsId Is Nothing Then
                        retVal = False
                    Else
                        If _CurrentEmployee.SSN = .SxrfSsn Then 'this is an update on same employee
                            retVal = False
                        Else
                            retVal = True
                        End If
                    End If

                End With
            End If
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' With no stored ID, delete is off and save follows add rights. With a stored ID, save follows
    ''' change rights and delete follows delete rights. In both cases save is enabled only when the
    ''' box holds exactly 10 characters, so 9 typed characters keep all four save controls disabled.
    ''' The ID box is editable only with the matching right.
    ''' </summary>
    Private Sub EnableSaveAndDelete()

        If _CurrentSXRF Is Nothing OrElse Trim(_CurrentSXRF.Value.SxrfStrsId) = "" Then
            'disable save
            'disable delete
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
            'enable save
            'enable delete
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

            If _DeleteAllowed Then
                tsmDelete.Enabled = True
                tsbDelete.Enabled = True
            Else
                tsmDelete.Enabled = False
                tsbDelete.Enabled = False
            End If

        End If


    End Sub

    Private Sub GetUsersec(Optional redisplay As Boolean = False)
        ' Static locals belong to this form instance, so the "RCA2PI" rights string is read from
        ' _SecuritySettings on the first call only. Later calls just redisplay it when asked.
        Static _STRSIDEAllowed As Boolean
        Static _UserSec As String
        If _STRSIDEAllowed Then
            If redisplay Then
                DisplayUsersec(_UserSec)
            End If
        Else
            _STRSIDEAllowed = True
            'Check if user has add, change or delete privileges
            'set the flags accordingly
            _AddAllowed = False
            _ChangeAllowed = False
            _DeleteAllowed = False

            _UserSec = _SecuritySettings.Item("RCA2PI")
            DisplayUsersec(_UserSec)
            ' Position 1 grants add, 2 grants change and 3 grants delete. A position grants its
            ' right when it is "Y", a space, or past the end of the string. For example, "YN"
            ' grants add, denies change, and grants delete because position 3 lies beyond the
            ' string.
            If Mid(_UserSec, 1, 1) = "" OrElse Mid(_UserSec, 1, 1) = " " OrElse Mid(_UserSec, 1, 1) = "Y" Then
                _AddAllowed = True
            End If
            If Mid(_UserSec, 2, 1) = "" OrElse Mid(_UserSec, 2, 1) = " " OrElse Mid(_UserSec, 2, 1) = "Y" Then
                _ChangeAllowed = True
            End If
            If Mid(_UserSec, 3, 1) = "" OrElse Mid(_UserSec, 3, 1) = " " OrElse Mid(_UserSec, 3, 1) = "Y" Then
                _DeleteAllowed = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Fills the read-only employee details and the status-strip name, and shows the name from the
    ''' first active retirement master record. _RetMasters must already be filled by GetRetMaster.
    ''' </summary>
    Private Sub LoadEmpFields()
        StartProgress()


        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)

        ' Both slots start as empty strings, are filled by GetSSN_ExtRef, and are trimmed and
        ' appended five spaces after the display name, with one space between them.
        Dim ssn(1) As String
        Dim employeeName As String
        Dim temp As StringBuilder = New StringBuilder
        temp.Append(Employee.getDisplayedName(_CurrentEmployee))
        temp.Append(Space(5))
        ssn(0) = ""
        ssn(1) = ""

        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, ssn)
        temp.Append(Trim(ssn(0)))
        temp.Append(Space(1))
        temp.Append(Trim(ssn(1)))

        employeeName = temp.ToString
        DisplayEmployeeName(employeeName)

        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType
        SelectByListItemTag(qcboGender, GenderInfoToString(_CurrentEmployee.Gender))

        Dim retname As String = ""
        ' Only the first record with status "A" is used, and with none the retirement name box is
        ' cleared. The parts are joined with single spaces, so an empty middle initial leaves two
        ' spaces.
        For Each r As D_RET_MASTER In _RetMasters
            If r.DrmStatus = "A" Then
                retname = r.DrmFirstName & " " & r.DrmMidInit & " " & r.DrmLastName
                Exit For
            End If
        Next

        qtxtRetireName.Text = retname
        CloseProgress()
    End Sub

    ''' <summary>
    ''' If the "EmployeePanel" item cannot be found or set, the error is ignored.
    ''' </summary>
    Private Sub DisplayEmployeeName(EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Moves to the first employee in EmployeePoolArray. Nothing happens if the pool is Nothing,
    ''' the current employee is not found in it, or it is already first. Menu and toolbar are
    ''' disabled throughout, so a second navigation cannot start during the prompt or the reload.
    ''' </summary>
    Private Sub ShowFirstEmployee()

        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        Dim idx As Integer = -1
        Dim selidx As Integer = -1

        If EmployeePoolArray IsNot Nothing Then
            Try
                idx = Array.IndexOf(EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If idx < 0 OrElse idx = 0 Then
            Else
                selidx = 0
                ' The prompt appears only when the form is dirty and not in inquiry mode. Yes
                ' saves, and the move happens only if the save succeeds. Cancel stays put. No
                ' discards the edit by clearing the dirty flag.
                If Not (Mode = DATA_FORM_MODE.INQUIRY_ACCESS_MODE) AndAlso _IsDirty Then
                    Select Case MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?",
                                                "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                                                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                                                ContentAlignment.TopLeft, ImageLayout.Center)

                        Case DialogResult.Yes
                            If SaveData() Then
                            Else
                                selidx = -1
                            End If
                        Case DialogResult.Cancel
                            selidx = -1
                        Case Else
                            ResetDirtyFlag()
                    End Select
                End If

                If (selidx >= 0) Then
                    ' Assigning CurrentEmployee reloads the whole form for the chosen employee.
                    CurrentEmployee = EDFromEmployeePoolArray(selidx)
                End If
            End If

        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True

        Me.Activate()

    End Sub

    ''' <summary>
    ''' Same flow as ShowFirstEmployee but targets idx - 1. An employee at index 3 moves to 2, while
    ''' one at index 0, or not found, stays.
    ''' </summary>
    Private Sub ShowPreviousEmployee()


        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        Dim idx As Integer = -1
        Dim selidx As Integer = -1

        If EmployeePoolArray IsNot Nothing Then
            Try
                idx = Array.IndexOf(EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If idx < 0 OrElse idx = 0 Then
            Else
                selidx = idx - 1

                If Not (Mode = DATA_FORM_MODE.INQUIRY_ACCESS_MODE) AndAlso _IsDirty Then
                    Select Case MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?",
                                                "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                                                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                                                ContentAlignment.TopLeft, ImageLayout.Center)

                        Case DialogResult.Yes
                            If SaveData() Then
                            Else
                                selidx = -1
                            End If
                        Case DialogResult.Cancel
                            selidx = -1
                        Case Else
                            ResetDirtyFlag()
                    End Select
                End If

                If (selidx >= 0) Then
                    CurrentEmployee = EDFromEmployeePoolArray(selidx)
                End If
            End If

        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True

        Me.Activate()
    End Sub
    ''' <summary>
    ''' Targets the last index. With a pool of 5, an employee at index 4 stays and one at index 1
    ''' moves to 4.
    ''' </summary>
    Private Sub ShowLastEmployee()

        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        Dim idx As Integer = -1
        Dim selidx As Integer = -1

        If EmployeePoolArray IsNot Nothing Then
            Try
                idx = Array.IndexOf(EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If idx < 0 OrElse (idx >= EmployeePoolArray.Length - 1) Then
            Else
                selidx = EmployeePoolArray.Length - 1
                If Not (Mode = DATA_FORM_MODE.INQUIRY_ACCESS_MODE) AndAlso _IsDirty Then
                    Select Case MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?",
                                                "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                                                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                                                ContentAlignment.TopLeft, ImageLayout.Center)

                        Case DialogResult.Yes
                            If SaveData() Then
                            Else
                                selidx = -1
                            End If
                        Case DialogResult.Cancel
                            selidx = -1
                        Case Else
                            ResetDirtyFlag()
                    End Select
                End If
                If (selidx >= 0) Then
                    CurrentEmployee = EDFromEmployeePoolArray(selidx)
                End If
            End If
        End If

        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True

        Me.Activate()
    End Sub

    ''' <summary>
    ''' Targets idx + 1, and the guard stops at the last entry. With 5 employees, index 4 stays and
    ''' index 2 moves to 3.
    ''' </summary>
    Private Sub ShowNextEmployee()

        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False

        Dim idx As Integer = -1
        Dim selidx As Integer = -1

        If EmployeePoolArray IsNot Nothing Then
            Try
                idx = Array.IndexOf(EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If idx < 0 OrElse (idx >= EmployeePoolArray.Length - 1) Then
            Else
                selidx = idx + 1

                If Not (Mode = DATA_FORM_MODE.INQUIRY_ACCESS_MODE) AndAlso _IsDirty Then
                    Select Case MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?",
                                                "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                                                "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                                                ContentAlignment.TopLeft, ImageLayout.Center)

                        Case DialogResult.Yes
                            If SaveData() Then
                            Else
                                selidx = -1
                            End If
                        Case DialogResult.Cancel
                            selidx = -1
                        Case Else
                            ResetDirtyFlag()
                    End Select
                End If
                If (selidx >= 0) Then
                    CurrentEmployee = EDFromEmployeePoolArray(selidx)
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
    ''' Toggles the SSN label and sets the button text to the action the next click will perform.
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
    ''' Converts the pool entry at the given index into the structure type that CurrentEmployee
    ''' takes.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(IDX As Integer) As Employee.EMP_DATA
        Dim retVal As Employee.EMP_DATA
        Dim tmp As Employee
        tmp = New Employee(EmployeePoolArray(IDX).District,
                            EmployeePoolArray(IDX).SSN)

        retVal = Employee.ToStructure(EmployeePoolArray(IDX))
        Return retVal
    End Function

#End Region

#Region "Settings"


    ''' <summary>
    ''' Restores each saved position and size value when it is numeric, otherwise seeds the setting
    ''' from the current value. It then pulls back an edge that lies before the working area, or
    ''' within 60 pixels of its right or bottom. For example, with a working area whose right edge
    ''' is 1920, Left 1880 exceeds 1860 and is reset to the area's left.
    ''' </summary>
    Private Sub GetSettings()
        If IsNumeric(SettingsCARTPIFormLocationX) Then
            Me.Left = SettingsCARTPIFormLocationX
        Else
            SettingsCARTPIFormLocationX = Left.ToString
        End If
        If IsNumeric(SettingsCARTPIFormLocationY) Then
            Me.Top = SettingsCARTPIFormLocationY
        Else
            SettingsCARTPIFormLocationY = Top.ToString
        End If
        If IsNumeric(SettingsCARTPIFormWidth) Then
            Me.Width = SettingsCARTPIFormWidth
        Else
            SettingsCARTPIFormWidth = Width.ToString
        End If
        If IsNumeric(SettingsCARTPIFormHeight) Then
            Me.Height = SettingsCARTPIFormHeight
        Else
            SettingsCARTPIFormHeight = Height.ToString
        End If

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

#Region "Menu and Toolbar AccessMode"
    ''' <summary>
    ''' Enables or disables the options and window menus and all four navigation menu items and
    ''' buttons together.
    ''' </summary>
    Private Sub EnableDisableEmployeeNavigation(disable As Boolean)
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

#Region "Form Save Methods"

    ''' <summary>
    ''' Each check in turn can stop the save: validation, an ID equal to the stored one, then an ID
    ''' already held by another SSN. Only then is a record built and sent, keyed by the current SSN.
    ''' Returns the server call's result, and shows its error message on failure.
    ''' </summary>
    Private Function SaveData() As Boolean
        If ValidateData() = False Then
            Return False
        End If
        ' This comparison uses the untrimmed text, while the duplicate check below uses the
        ' trimmed text.
        If _CurrentSXRF IsNot Nothing AndAlso qtbId.Text = _CurrentSXRF.Value.SxrfStrsId Then
            DisplayStatus("The ID has not been changed")
            Return False
        End If
        If XRefExistsForOtherEmp(qtbId.Text.Trim) Then
            DisplayStatus("ID " & qtbId.Text.Trim & " is already in use by another employee")
            MessageBox.Show("ID " & qtbId.Text.Trim & " is already in use by another employee", "Save",
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                            ContentAlignment.TopLeft, ImageLayout.Center)
            Return False
        End If


        ' The record carries the SSN and the new ID, with the audit id set to four spaces, no
        ' audit date and time 0.
        Dim tmp As New GlobalServerCalls.DSTRSIDXREF
        Dim v As New D_STRS_ID_XREF("")
        v.SxrfSsn0 = "0"
        v.SxrfSsn = CurrentEmployee.SSN
        v.SxrfStrsId = qtbId.Text
        v.SxrfAuditId = Space(4)
        v.SxrfAuditDate = Nothing
        v.SxrfAuditTime = 0
        tmp.Value = v


        DisplayStatus("Saving ...")
        Dim OK As Boolean = GlobalServerCalls.UpdateDSTRSIDXREF(_MySocketProxy, CurrentEmployee.SSN, tmp)
        If OK Then
            DisplayStatus("Save succeeded")
        Else
            DisplayStatus(GlobalServerCalls._UpdateDSTRSIDXREFResultErrorMsg)
            MessageBox.Show(GlobalServerCalls._UpdateDSTRSIDXREFResultErrorMsg, "Save",
                            MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                            ContentAlignment.TopLeft, ImageLayout.Center)
        End If

        Return OK
    End Function


#End Region

#Region "Form Status Methods"
    ''' <summary>
    ''' Returns the trimmed link node description, or the default text when no node is set. It feeds
    ''' the caption and the close prompt.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

    ''' <summary>
    ''' Writes the mode text only once the status strip manager exists. A mode set earlier is only
    ''' stored.
    ''' </summary>
    Public Sub DisplayMode()
        If Not (_SSManager Is Nothing) Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If
    End Sub

    ''' <summary>
    ''' Logging and display are wrapped separately, so a failure in one does not stop the other, and
    ''' neither throws to the caller.
    ''' </summary>
    Public Sub DisplayStatus(message As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception

        End Try
        Try
            If Not (_SSManager Is Nothing) Then
                _SSManager.setStatusMessage(message)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the rights string in the status strip, ignoring failures and doing nothing before the
    ''' manager exists.
    ''' </summary>
    Public Sub DisplayUsersec(message As String)
        Try
            If Not (_SSManager Is Nothing) Then
                _SSManager.setUsersecString(message)
            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Called by the navigation methods when the user chooses No at the save prompt.
    ''' </summary>
    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub
#End Region

#Region "MultiEmployee Menu Code"
    ''' <summary>
    ''' Each handler converts the current employee to an Employee and passes it to the matching
    ''' global helper. These helpers show, close or minimise the data forms for this employee or for
    ''' the others.
    ''' </summary>
    Private Sub tsmShowThis_Click(sender As Object, e As EventArgs) Handles tsmShowThis.Click
        ShowAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(sender As Object, e As EventArgs) Handles tsmShowOthers.Click
        ShowAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpThis_Click(sender As Object, e As EventArgs) Handles tsmCloseEmpThis.Click
        CloseAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpOthers_Click(sender As Object, e As EventArgs) Handles tsmCloseEmpOthers.Click
        CloseAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeThis_Click(sender As Object, e As EventArgs) Handles tsmMinimizeThis.Click
        MinimizeAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeOthers_Click(sender As Object, e As EventArgs) Handles tsmMinimizeOthers.Click
        MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub
    Private Sub RearrangeAllScreensToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        RearrangeDataForms()
    End Sub

#End Region

#Region "Custom Code"

    ''' <summary>
    ''' After Yes, re-reads the record for the SSN, sets Delete, and sends it through the same
    ''' update call that SaveData uses. On success the local record is dropped and the fields are
    ''' cleared. The controls are re-gated so delete turns off and save follows add rights.
    ''' </summary>
    Private Sub tsmDelete_Click(sender As Object, e As EventArgs) Handles tsmDelete.Click, tsbDelete.Click
        Dim myStrsIdXRef As GlobalServerCalls.DSTRSIDXREF
        If (MessageBox.Show("Delete ID?", "Delete ID", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                            ContentAlignment.TopLeft, ImageLayout.Center) = DialogResult.No) Then Exit Sub

        myStrsIdXRef = GlobalServerCalls.GetDSTRSIDXREF(_MySocketProxy, _CurrentEmployee.SSN)

        myStrsIdXRef.Delete = True
        If GlobalServerCalls.UpdateDSTRSIDXREF(_MySocketProxy, CurrentEmployee.SSN, myStrsIdXRef) Then
            _CurrentSXRF = Nothing
            ClearField()
            EnableSaveAndDelete()
            _IsDirty = False
            DisplayStatus("Record deleted")
        Else
            DisplayStatus("Deletion failed - " & GlobalServerCalls._UpdateDSTRSIDXREFResultErrorMsg)
        End If


    End Sub

    ''' <summary>
    ''' The form is dirty when the text differs from the stored ID; with no record, any non-empty
    ''' text makes it dirty. For example, with "1234567890" stored, typing back to that value clears
    ''' the flag. Every keystroke re-gates the save controls.
    ''' </summary>
    Private Sub qtbId_TextChanged(sender As Object, e As EventArgs) Handles qtbId.TextChanged
        If _CurrentSXRF IsNot Nothing Then
            If qtbId.Text = _CurrentSXRF.Value.SxrfStrsId Then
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
