Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.DistSQL.d_empl
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.QSSNETBase
Imports TELTANORSystem.QSSNETBase.DataControls
Imports TELTANORSystem.Services.Common
Imports TELTANORSystem.Usersec

Partial Public Class frmCARTAI
    Inherits System.Windows.Forms.Form

#Region "   PROPERTIES"
    Dim _SSNClass As New SSNClass
    Dim _AddAllowed As Boolean = True
    Dim _ChangeAllowed As Boolean = True
    Dim _DeleteAllowed As Boolean = True
    Private Shared _PinkON As Boolean

    Private Property IsEntryUncommitted As Boolean
        Get
            Return _IsEntryUncommitted
        End Get
        Set(ByVal value As Boolean)
            _IsEntryUncommitted = value
            ' The uncommitted-entry label is shown exactly while this flag is True.
            qlUncommittedEntry.Visible = value
        End Set
    End Property
#End Region

#Region "   METHODS - PUBLIC"

    ''<summary>
    ''   Save Column widths
    ''
    ''   Revision History
    ''   08/09/2012     Initial code
    ''</summary>
    Private Sub SaveColumnWidths()

        SettingsCARTAIFormColCount = qgDetails.Columns.Count.ToString

        ' The array is rebuilt to the current column count, so widths from an earlier column
        ' layout are discarded.
        ReDim SettingsCARTAIFormColWidths(0 To qgDetails.Columns.Count - 1)

        For i As Integer = 0 To qgDetails.Columns.Count - 1
            SettingsCARTAIFormColWidths(i) = qgDetails.Columns(i).Width.ToString
        Next

    End Sub

    ''<summary>
    ''   Set Column widths
    ''
    ''   Revision History
    ''   08/09/2012     Initial code
    ''</summary>
    Private Sub SetGridColumnWidths()

        ' A saved count of zero means no widths have been stored yet. The current designer widths
        ' are then saved as the starting values.
        If CInt(SettingsCARTAIFormColCount) > 0 Then
            For i As Integer = 0 To qgDetails.Columns.Count - 1
                ' Saved widths may be fewer than the grid's columns. For example, with 9 columns
                ' and 7 saved widths, columns 0-6 are restored and 7-8 keep their designer widths.
                ' Non-numeric entries are skipped.
                If i <= SettingsCARTAIFormColWidths.Length - 1 Then
                    If IsNumeric(SettingsCARTAIFormColWidths(i)) Then
                        qgDetails.Columns(i).Width = SettingsCARTAIFormColWidths(i)
                    End If
                End If
            Next
        Else
            SaveColumnWidths()
        End If

    End Sub

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "   EVENTS - FORM and CONTROL"

    Private Sub frmCARTAI_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub frmCARTAI_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        'Disable progress bar close timer
        tmrCloseProgress.Enabled = False

        'Save location and size of form before closing
        If Me.WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsCARTAIFormLocSize)
        End If
        ' Widths are saved before the dirty check, so they are kept even when the user cancels the
        ' close.
        SaveColumnWidths()
        If _IsDirty Then
            Me.BringToFront()
            Me.Focus()
            If Not ConfirmClose(Me.Description, "Confirm Closing ") Then 'Function displays user MsgBox and returns their choice
                e.Cancel = True 'Cancel the closing
            End If
        End If

    End Sub

    Private Sub frmCARTAI_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpStatusStrips()
        SetupIcons()
        SetupGender()
        GetSettings()
        'Does the user want Social Security buttons shown?
        btnSSN.Enabled = EnableSSNBtn()
        ' This is set last because the CurrentEmployee setter calls DisplayData, which uses the
        ' progress bar created in SetUpStatusStrips.
        CurrentEmployee = _mainForm.SelectedEmployee
    End Sub

    Private Sub frmCARTAI_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The caption is rebuilt on every paint. A failure here is swallowed so painting is never
        ' interrupted.
        Try
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frm_ResizeEnd(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd
        If Me.WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsCARTAIFormLocSize)
        End If
    End Sub

    Private Sub frm_Move(sender As Object, e As System.EventArgs) Handles Me.Move
        ' Move also fires while the form is being created, before it is visible. Skipping those
        ' events keeps the stored position from being replaced by the startup position.
        If Me.WindowState = FormWindowState.Normal AndAlso Me.Visible Then
            SaveFormLocSize(Me, SettingsCARTAIFormLocSize)
        End If
    End Sub

    Private Sub frmCARTAI_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Registered once the form is shown, so child controls report their real visibility.
        GetRequiredFields()
        Me.BringToFront()
    End Sub

#End Region

    Friend Sub GetRequiredFields()
        Dim ReqCtrls() As Control = Nothing
        Dim i As Integer

        ' Only direct children of the form are scanned. Required controls inside panels or group
        ' boxes are not picked up. ReqCtrls stays Nothing when no control is tagged "R".
        For Each ctrl As Control In Me.Controls
            ' Labels and hidden controls are never registered for highlighting, even if tagged
            ' "R".
            If ctrl.Tag IsNot Nothing AndAlso ctrl.GetType IsNot GetType(TELTANORLabel) AndAlso ctrl.Visible Then
                If ctrl.Tag.GetType Is GetType(String) AndAlso Trim(ctrl.Tag) = "R" Then
                    ReDim Preserve ReqCtrls(i)
                    ReqCtrls(i) = ctrl
                    i += 1
                End If
            End If
        Next

        'While the name is "Register..." we are actually adding a form to be watched and have it's required controls be set to "Pink" if necessary
        RequiredFieldsHighlighter.RegisterForm(Me, ReqCtrls)

        'Set the Pink value based on the users Preference
        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub

#Region "   LINKNODE HANDLING"
    Public Property MyLinkNode As LinkNode

    Public Property CallingNode As LinkNode

    ''' <summary>
    ''' This is registered once for the class, and the shared _PinkON it updates applies to every
    ''' open instance.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    'mdiTELTANORMain identifies each form instance with LinkNode.Name and a corresponding object ID
    'Each instance of this form has a different instance count and that in combination with the module name is unique for the forms whereabouts and contents
    'InstanceCount provides a unique identifier for each instance of the form.
    Public Shared Property InstanceCount As Integer
        Get
            Return _InstanceCount
        End Get
        Set(value As Integer)
            _InstanceCount = value
        End Set
    End Property

#End Region


#Region "   DATA FIELDS"
    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            ' Setting an employee reloads the screen at once. The ID is SSN followed by the mode
            ' name, for example "123456789" with CHANGE_MODE gives "123456789CHANGE_MODE".
            _CurrentEmployee = value
            _MyID = String.Concat(value.SSN, Me.Mode.ToString)

            Me.DisplayData()
        End Set
    End Property

    Public Sub DisplayData()
        qlRetSys.Text = "(RS: *)"
        GetRetMaster()
        LoadEmpFields()
        Search()
    End Sub

    Private Sub EnableSave()
        ' Modes not listed here, such as DELETE_MODE, leave the save buttons as they were.
        Select Case Me.Mode
            Case DATA_FORM_MODE.CHANGE_MODE
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
            Case DATA_FORM_MODE.ADD_MODE
                tsmSaveAndReturn.Enabled = True
                tsbSaveAndReturn.Enabled = True
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True
            Case DATA_FORM_MODE.PURE_INQUIRY_MODE
                tsmSaveAndReturn.Enabled = False
                tsbSaveAndReturn.Enabled = False
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
        End Select
    End Sub

    'Determines whether a field is an ADD field or CHANGE field
    ''' <summary>
    ''' Setting the Mode also calls the DisplayMode() function that sets toolbar button and menu item .Enabled
    ''' </summary>
    ''' <value>DATA_FORM_MODE.None, .ADD_MODE, .CHANGE_MODE, .DELETE_MODE</value>
    ''' <returns>DATA_FORM_MODE.None, .ADD_MODE, .CHANGE_MODE, .DELETE_MODE</returns>
    ''' <remarks></remarks>
    Public Property Mode As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As DATA_FORM_MODE)

            'Set DATA_FORM_MODE to Pure Inquiry if not granted.  Means that no user security was granted for the node. 
            If value <> DATA_FORM_MODE.PURE_INQUIRY_MODE AndAlso _MyLinkNode.SecurityFlag <> "W" Then value = DATA_FORM_MODE.PURE_INQUIRY_MODE

            ' The mode is stored before DisplayMode and EnableSave run, because both read Mode.
            _MyMode = value
            DisplayMode()
            EnableSave()

        End Set
    End Property
#End Region

#Region "   PROTECTED PROPERTIES"
    Public Property ID As String
        Get
            ' Any exception while building the ID returns Nothing instead of failing the caller.
            Try
                Return String.Concat(CurrentEmployee.SSN, Mode.ToString) 'This same thing is used as the "Tag" of the tab in mdiTELTANORMain's LinkBar
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As String)
            _MyID = value 'The modGlobal.RemoveFromMRL( ) property uses the value just set to this property
        End Set
    End Property

#End Region


    Private Sub ClearField()
        ''<summary>
        ''
        ''   Revision History
        ''   02/24/2011     Initial code
        ''   09/13/2011     Per spec - Leave RT Blank
        ''</summary>

        'Leaving RT blank per Spec  9/15/11

        qchkInactive1.Checked = False

        qtbEffPeriodMMFrom1.Clear()
        qtbEffPeriodYYFrom1.Clear()
        qtbEffPeriodMMTo1.Clear()
        qtbEffPeriodYYTo1.Clear()
        qdpEffDate1.ClearDate()
        qdpLastDate1.ClearDate()
        qtbApptID1.Clear()
        qtbCovCode1.Clear()
        qmbRate1.Text = ""
        qcbRateType1.SelectedIndex = 0

        ' Clearing the entry fields also hides the uncommitted-entry label.
        IsEntryUncommitted = False

    End Sub

    Private WithEvents _RetMaster As New RetMaster

#Region "   General Public Methods"
    Private Sub GetRetMaster()
        ''<summary>
        ''   Get Records
        ''   Revision History
        ''   02/24/2011     Initial code
        ''</summary>
        Dim RM As New RetMaster

        ' DoEvents in the wait loop below can let a second refresh start. This guard keeps it from
        ' issuing another request while one is still in flight.
        If _IsSearching Or _IsProcessing Then
            Exit Sub
        End If

        Dim SearchParms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        With SearchParms
            .SSN = _CurrentEmployee.SSN
            .District = _CurrentEmployee.District
            .Status = "  "
        End With
        _RetMaster.SearchParms = SearchParms

        Try
            ' The handler is attached before GetRecords so a completion raised during the call is
            ' not missed. RetMasterDataRcvd detaches it, so each request leaves at most one
            ' handler attached.
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd

            _IsSearching = True
            _IsProcessing = False
            StartProgress()
            _RetMaster.GetRecords(_MySocketProxy)

            'CSC Hung error that is why there is a check to make sure that _IsProcessing & _IsSearching are true
            Do While _IsSearching Or _IsProcessing
                ' This loop blocks the caller until RetMasterDataRcvd clears both flags, while
                ' DoEvents keeps the form responsive. Any caller of DisplayData waits here until
                ' the records arrive.
                Application.DoEvents()
            Loop

        Catch ex As Exception
            ' Both flags are cleared so the wait loop is not entered and later refreshes are not
            ' blocked by the guard. The handler is detached because no completion will arrive.
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            ReDim _RetMasters(-1)
            _IsSearching = False
            _IsProcessing = False
        Finally
            ' This always runs, so the progress bar is pegged and its hide timer started even when
            ' the request fails.
            CloseProgress()
        End Try
    End Sub

    Private Sub RetMasterDataRcvd()
        ''<summary>
        ''   Re-populate list of Sup Contract Master records 
        ''
        ''   Revision History
        ''   02/24/2011     Initial code
        ''</summary>
        Dim RetMaster As D_RET_MASTER
        Dim i As Integer = 0

        ' This must be detached here, because GetRetMaster attaches the handler again on every
        ' request. Otherwise one completion would run this routine once for each earlier request.
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd

        ' _IsProcessing is raised before _IsSearching is cleared, so the wait loop in GetRetMaster
        ' never sees both false until parsing below is finished.
        _IsProcessing = True
        _IsSearching = False

        Dim Msg As String
        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch myException As Exception
            Msg = myException.Message
            ReDim _RetMasters(-1)
            _IsProcessing = False
            Exit Sub
        End Try


        ' An empty result gives ReDim(-1), which is a zero-length array rather than Nothing.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        For Each value As String In _RetMasterRecs
            RetMaster = New D_RET_MASTER("")
            RetMaster = RetMaster.FromString(value, _MySocketProxy.ServerDataType)

            _RetMasters(i) = RetMaster
            i += 1
        Next

        ' Clearing this releases the wait loop in GetRetMaster.
        _IsProcessing = False
    End Sub

#End Region

#Region "   FORM STATUS CONTROL"

    Private Sub SetupIcons()
        '<Summary>
        'Set icons to be used on the ToolStripButtons and ToolStripMenuItems
        'and ToolStrips that house them
        '     RevisionHistory
        '   12/07/2010      Initial code
        '</Summary>

        Me.Icon = GetTELTANORIcon("icoCONTACT24")

        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(tsmSaveAndStay, tsbSaveAndStay, "icoDISJ24", Nothing)
        SetupMenuAndButton(tsmSaveAndReturn, tsbSaveAndReturn, "icoFLOPPY_RETURN24", Nothing)
        SetupMenuAndButton(tsmRefresh, tsbRefresh, "icoREFRESH24", Nothing)
        SetupMenuAndButton(tsmEditRow, tsbEditRow, "icoUP24", tscmEditRow)
        SetupMenuAndButton(tsmAddRow, tsbAddRow, "icoCREATE24", tscmAddRow)
        SetupMenuAndButton(tsmDeleteRow, tsbDeleteRow, "icoREMOVEROW24", tscmDeleteRow)
        SetupMenuAndButton(tsmDeleteAll, tsbDeleteAll, "icoCLEARGRID24", tscmDeleteAll)
        SetupMenuAndButton(tsmUpdateRow, tsbUpdateRow, "icoCHECKSINGLE24", tscmUpdateRow)
        SetupMenuAndButton(tsmClearScreen, tsbClearScreen, "icoERASE24", Nothing)
        SetupMenuAndButton(tsmFirst, tsbFirst, "icoSTART24", Nothing)
        SetupMenuAndButton(tsmNext, tsbNext, "icoNEXT24", Nothing)
        SetupMenuAndButton(tsmPrevious, tsbPrevious, "icoPREVIOUS24", Nothing)
        SetupMenuAndButton(tsmLast, tsbLast, "icoLAST24", Nothing)
        SetupMenuAndButton(tsmPrintScreen, tsbPrintScreen, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(tsmGridOutput, tsbGridOutput, "icoGRIDOUTPUT24", Nothing)

    End Sub
    Private Sub SetupGender()
        ' Items are cleared first so a repeated call does not duplicate the gender entries.
        qcboGender.Items.Clear()

        Array.ForEach(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray, _
                      Sub(s As String)
                          'Found on the "Utility Screens" Config node
                          'Load qcbo Combo Box with description as text and valid entry as Tag (qcboGender.ItemData is the Tag)
                          'STRS User Defined = "Y or N"
                          qcboGender.AddItem(GetGenderDescription(s), s)
                      End Sub)
    End Sub
#End Region

#Region "   Status Strips"
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)

        ' Set up progress bar in the lower status strip
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.BasicText, DATA_FORM_MODE.ADD_MODE)

        'Add "Employee name" panel
        Try
            Dim mPanel As ToolStripItem = _SSManager.MessagePanel
            Dim pPanel As ToolStripItem = _SSManager.ProgressbarPanel
            Dim dPanel As ToolStripItem = _SSManager.DataAccessModePanel

            Dim empPanel As ToolStripItem
            empPanel = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(empPanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(empPanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            empPanel.DisplayStyle = ToolStripItemDisplayStyle.Text
            empPanel.Name = "EmployeePanel"
            empPanel.AutoSize = True
            empPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
            empPanel.Text = "Employee Name"

            ' The panels were captured above, so clearing the strip only reorders them: employee,
            ' message, progress, data access mode.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(empPanel)
            _SSManager.UpperStatusStrip.Items.Add(mPanel)
            _SSManager.UpperStatusStrip.Items.Add(pPanel)
            _SSManager.UpperStatusStrip.Items.Add(dPanel)

        Catch myException As Exception
        Finally

        End Try

        'Alter Data Access Mode panel
        _SSManager.DataAccessModePanel.Text = "Change"

        'Grab a pointer to the Progress indicator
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

    Private Sub StartProgress()
        tspProgress.Style = ProgressBarStyle.Blocks  'Make sure it is off
        tspProgress.Value = 0                        'Start it off
        tspProgress.Style = ProgressBarStyle.Marquee 'Since we have nothing else to go on, Marquee is more user friendly
        tspProgress.Visible = True
    End Sub

    Private Sub CloseProgress(Optional Peg As Boolean = True)
        'Artificially peg the progressbar if closing it on an error condition
        Try
            tspProgress.Style = ProgressBarStyle.Blocks
            ' Pegging shows a full bar until the timer hides it.
            If Peg = True Then tspProgress.Value = 100
            tmrCloseProgress.Enabled = True

        Catch ex As Exception
            ' If the bar cannot be updated, it is hidden at once rather than waiting for the
            ' timer.
            tspProgress.Visible = False
            tmrCloseProgress.Enabled = False
        End Try
    End Sub

    Private Sub tmrCloseProgress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrCloseProgress.Tick
        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub

#End Region


#Region "   PUBLIC METHODS"
    Private Sub EnableSaveAndDelete()
        GetUsersec()
    End Sub

    Private Sub GetUsersec()

    End Sub

#End Region

End Class
