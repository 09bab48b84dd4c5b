' Loads and shows PERS retirement data for one employee, and handles the form's open, show, move,
' resize, paint and close events. The Load handler sets which grid columns are visible from the
' server type or a security flag, prepares combos and the grid, counts the instance and restores
' saved layout. FormClosing asks before discarding changes, keeps the chosen month and year in
' _PERSPresetDate, lowers the instance count and saves layout. GetRetMaster and GetMTRANSCTL start
' a server request, then pump messages with Application.DoEvents until their completion handlers
' clear the shared _IsSearching/_IsProcessing flags, so only one search runs at a time.
' LoadEmpFields and LoadPersTransFields then copy the retrieved and stored records into the header
' fields and the transaction grid.
Partial Friend Class frmPERSData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GetRetMaster reads this object's SearchParms, changes them and writes them back before each
    ''' search, and attaches RetMasterDataRcvd to its NotifyGetRecordsDone event.
    ''' </summary>
    Private WithEvents _RetMaster As New RetMaster
    Private WithEvents _MTransCtl As New MTransCtl

    Private _SSNClass As New SSNClass

    Private m_Middle As Single = 0
    Private m_Delta As Single = 0.1

    Private _PERSCTType As New GlobalServerCalls.PERSSCTypeData
    Private _LoadingDefaults As Boolean = False
    Private _GettingData As Boolean = False
    Private _DEFAULTDESC As String = "PERS Data (CARTRP)"

    Public Sub New()
        ' Passes Nothing to the employee constructor, so _CurrentEmployee starts as Nothing until
        ' DataForm_Load sets the current employee.
        MyClass.New(Nothing)
    End Sub
    ''' <summary>
    ''' Class Constructor with specific employee data
    ''' </summary>
    ''' <param name="CurrentEmployee"></param>
    ''' <remarks>This constructor should only be called on Displaying the
    ''' base Add or Change PERS screens once the user has selected a member to work on.  
    ''' For a general search, use the other variation of the constructor, which has no
    ''' parameters.</remarks>
    Public Sub New(ByVal CurrentEmployee As Employee.EMP_DATA)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        _CurrentEmployee = CurrentEmployee
        ' Filling the month combo here means qcboMonth already has its items before the form loads
        ' or closes.
        LoadPERSMonthCombo2(qcboMonth)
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
    ''' Closes any progress display, lets pending messages run, then raises the form; errors here
    ''' are ignored.
    ''' </summary>
    Private Sub DataForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            Call QSSSystem.QSSNetBase.QSSGlobal.CloseProgress()
            Application.DoEvents()
            Me.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' A dirty editable form closes only if the user confirms. A cancelled close leaves early, so
    ''' the instance count and saved settings below are not touched.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim aMonth As Integer
        Dim aYear As Integer
        Dim WorkDate As Date

        ' Both flags are reset first, so an earlier cancelled attempt cannot leave them set.
        _CloseCancelled = False
        e.Cancel = False

        ' Make sure they really want to close the form
        If Mode <> DATA_FORM_MODE.ViewOnlyMode Then
            If IsDirty Then
                Me.BringToFront()
                Me.Focus()

                ' 3/18/2011 - placed a call to comfirmclose into the modGlobal, 
                ' so this process could be shared by all data forms
                If ConfirmClose(Me.Description(), "Confirm Closing ") Then
                    ' Yes, continue closing
                Else
                    ' Do NOT close the form
                    e.Cancel = True
                    ' Records that the user chose to keep the form open. The Exit Sub skips the
                    ' instance-count decrement and the settings save.
                    _CloseCancelled = True
                    Exit Sub
                End If
            End If
        Else ' Mode = 0
            ' Nothing happened so do nothing!
        End If

        ' Remember time frame for a bit 1/26/2011
        If IsNumeric(Me.qtxtYear.Text) Then
            ' Example: year "11" with May selected (index 4) gives aMonth 5 and WorkDate = 1 May
            ' of the full year. With nothing selected, SelectedIndex is -1, so aMonth is 0 and is
            ' clamped to 1.
            aYear = CInt(getFullYear(Me.qtxtYear.Text))  ' all UI entered 2 digit year values are now in 4-digit format 5/20/2010
            aMonth = Me.qcboMonth.SelectedIndex + 1 ' Months are 0 based
            If aMonth < 1 Then
                aMonth = 1
            ElseIf aMonth > 12 Then
                aMonth = 12
            End If

            ' The stored date is always the first day of the month, whatever day was current.
            WorkDate = DateSerial(aYear, aMonth, 1)
            _PERSPresetDate = WorkDate
        End If

        ' Close timer (disable)
        Me.tmrCloseProgress.Enabled = False
        ' Matches the increment in DataForm_Load and runs only when closing goes ahead.
        _InstanceCount -= 1

        Call QSSSystem.QSSNetBase.SaveCustomSettings.SaveFormSettings(Me, "")
        ' Saved under the key "frmPERSDataGrid", the same key DataForm_Load passes to
        ' LoadGridSettings.
        QSSSystem.QSSNetBase.SaveCustomSettings.SaveGridSettings(qgRetTrans, True, True, True, "frmPERSDataGrid")

    End Sub
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These four columns are hidden for every user and server type.
        qgRetTrans.Columns("colRowNumber").Visible = False ' Debug only
        qgRetTrans.Columns("colSeqNo").Visible = False
        qgRetTrans.Columns("colSort").Visible = False
        qgRetTrans.Columns("colMiscFlags2").Visible = False

        ' Temp directory to put files for datagrid
        qgRetTrans.FileSaveLocation = QSSSystem.QSSNetBase.QSSGlobal.QSSPathDataQCCUser & "\temp\" ' 04-20-2010

        ' The same eight extended columns are shown when the server data type is "QDBI" or the
        ' user's USERSEC_DPTRECVH security entry is enabled; in all other cases they are hidden.
        If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" Then  ' This is for the installer exercise software
            qgRetTrans.Columns("colExtValidFlag").Visible = True  ' Display extenstion column
            qgRetTrans.Columns("colServBegDate").Visible = True
            qgRetTrans.Columns("colServEndDate").Visible = True
            qgRetTrans.Columns("colPuContAmt").Visible = True
            qgRetTrans.Columns("colScType").Visible = True
            qgRetTrans.Columns("colScCat").Visible = True
            qgRetTrans.Columns("colapptid").Visible = True
            qgRetTrans.Columns("colMiscFlags").Visible = True
        Else
            If UserSecurityManager.USERSEC_DPTRECVH.Enabled Then
                qgRetTrans.Columns("colExtValidFlag").Visible = True  ' Display extenstion column
                qgRetTrans.Columns("colServBegDate").Visible = True
                qgRetTrans.Columns("colServEndDate").Visible = True
                qgRetTrans.Columns("colPuContAmt").Visible = True
                qgRetTrans.Columns("colScType").Visible = True
                qgRetTrans.Columns("colScCat").Visible = True
                qgRetTrans.Columns("colapptid").Visible = True
                qgRetTrans.Columns("colMiscFlags").Visible = True

            Else
                qgRetTrans.Columns("colExtValidFlag").Visible = False
                qgRetTrans.Columns("colServBegDate").Visible = False
                qgRetTrans.Columns("colServEndDate").Visible = False
                qgRetTrans.Columns("colPuContAmt").Visible = False
                qgRetTrans.Columns("colScType").Visible = False
                qgRetTrans.Columns("colScCat").Visible = False
                qgRetTrans.Columns("colapptid").Visible = False
                qgRetTrans.Columns("colMiscFlags").Visible = False
            End If
        End If

        ' Replaces the instance made when the field was declared. Because the field is WithEvents,
        ' any Handles clauses follow the new object.
        _MTransCtl = New MTransCtl

        Me.qlRTStatus.Text = ""
        ' Placeholder text until LoadEmpFields writes the real "RS: ... (...)" label.
        Me.qlRetSys.Text = "(RS: 02) *"

        ' Initialize the status strips
        Call SetUpStatusStrips()

        SetupMenuIcons()

        ' Put gender codes into combobox
        SetupGender()

        ' Set up names of columns
        Call SetGridColumnNames()

        ' Set up column widths 
        Call SetupGridColumnHeaders(qgRetTrans)

        ' Get preset date here, and use that
        Call SetupPresetDate(False)

        ' Heres the loading of transaction type combobox....
        Call LoadSCTypeCombo()

        ' The count rises only after setup has run. FormClosing lowers it only when the close is
        ' not cancelled.
        _InstanceCount += 1
        Me._IsLoaded = True

        ' The current employee is taken from the main form's selected employee at load time, after
        ' the constructor has run.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee

        ' Saved grid and form layout are restored after column visibility is set. 1025 and 569 are
        ' passed as the form's size arguments.
        QSSSystem.QSSNetBase.SaveCustomSettings.LoadGridSettings(qgRetTrans, True, True, False, "frmPERSDataGrid")
        QSSSystem.QSSNetBase.SaveCustomSettings.LoadFormSettings(Me, 1025, 569, "")
        ' Show RetTrans & MTrans statuses
        ShowMTRANSCTLStatus()
        Call EnableDisableFields()

    End Sub
    Private Sub frmPERSData_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' The caption is rebuilt from the description and district on every paint; errors are
            ' ignored.
            Call QSSSystem.QSSNetBase.CoreRoutines.SetupFormCaption(Me, Me.Description(), GetDistrictString(), "QSS/OASIS")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub frm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        ' Bounds are saved only in the Normal state, so maximized or minimized sizes never
        ' overwrite them.
        If Me.WindowState = FormWindowState.Normal Then SaveFormLocSize(Me, SettingsPERSLocSize)  ' 4/1/06
    End Sub
    Private Sub frm_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        If Me.WindowState = FormWindowState.Normal Then
            ' Move can fire before the form is shown; the Visible check skips saving then.
            If Me.Visible Then SaveFormLocSize(Me, SettingsPERSLocSize)
        End If
    End Sub
    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Activate()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Searches retirement master records for the current employee's SSN and district. It blocks
    ''' the caller while UI messages keep running, until RetMasterDataRcvd fills _RetMasters.
    ''' </summary>
    Private Sub GetRetMaster()
        Dim RMSearchParms As RetMaster.RetMasterSearchParms

        Dim newRetMaster As New RetMaster
        ' Returns at once if any search or record processing is already under way.
        If _IsSearching Or _IsProcessing Then Exit Sub
        RMSearchParms = _RetMaster.SearchParms
        RMSearchParms.SSN = _CurrentEmployee.SSN
        RMSearchParms.District = _CurrentEmployee.District
        ' Status is set to two blanks rather than keeping whatever the reused parms held.
        RMSearchParms.Status = "  "
        _RetMaster.SearchParms = RMSearchParms
        Try
            ' The handler is attached before GetRecords, so the completion event cannot be missed;
            ' RetMasterDataRcvd removes it itself.
            AddHandler _RetMaster.NotifyGetRecordsDone, New RetMaster.NotifyGetRecordsDoneEventHandler(AddressOf RetMasterDataRcvd)

            _IsSearching = True
            _IsProcessing = False

            ' Show progress form
            StartProgress()
            ' Perform search
            _RetMaster.GetRecords(EntryPoint._MySocketProxy)

            ' The loop ends only when both flags are False. The handler sets _IsProcessing True
            ' before clearing _IsSearching, so waiting continues through parsing.
            Do While _IsSearching Or _IsProcessing
                Application.DoEvents()
            Loop
        Catch ex As Exception
            _IsSearching = False
            _IsProcessing = False
            ' On an exception the flags are cleared and the handler detached, so a later search
            ' can start.
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            CloseProgress(False)
        End Try
        CloseProgress(True)
    End Sub
    Private Sub RetMasterDataRcvd()
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd

        ' The order matters: _IsProcessing goes True before _IsSearching goes False, so the wait
        ' loop never sees both False before parsing is done.
        _IsProcessing = True
        _IsSearching = False
        Dim records As String
        Dim aRetMaster As QSSSystem.Databases.RETSYS.D_RET_MASTER
        Dim i As Integer = 0
        Try
            ' If reading the requested records throws, this is treated as no data: _RetMasters
            ' becomes empty and the flags are cleared.
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch
            ' No Data Returned
            ReDim _RetMasters(-1)
            _IsProcessing = False
            Exit Sub
        End Try

        ' The array is sized to the record count; for example, three strings fill indices 0 to 2.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)

        For Each records In _RetMasterRecs
            aRetMaster = New QSSSystem.Databases.RETSYS.D_RET_MASTER
            ' Each string is parsed according to the server's data type.
            aRetMaster = aRetMaster.FromString(records, EntryPoint._MySocketProxy.ServerDataType)
            _RetMasters(i) = aRetMaster ' Add record into array
            i += 1
        Next records
        ' A fresh load marks the form as unchanged.
        _IsDirty = False
        _IsProcessing = False
    End Sub
    ''' <summary>
    ''' Fetches the MTRANSCTL record for the entered year, the form's Month and PERS. Returns False
    ''' for a bad year, a busy search or an exception, and True once the search finishes, even if no
    ''' record came back.
    ''' </summary>
    Private Function GetMTRANSCTL() As Boolean
        Dim aMTransCtlSearchParms As MTransCtl.MTransCtlSearchParms
        _MTransCtlRec = Nothing

        aMTransCtlSearchParms = New MTransCtl.MTransCtlSearchParms

        ' Examples: "7" is padded to "07" and expanded by getFullYear, and "2011" is used as is. A
        ' 3-digit year is rejected. Longer text matches no case, so Year keeps its default and the
        ' search goes ahead.
        Select Case Trim(qtxtYear.Text).Length

            Case 0
                DisplayStatus("Year is required for search")
                Return False

            Case 1, 2
                aMTransCtlSearchParms.Year = QSSSystem.QSSNetBase.CoreRoutines.getFullYear(QSSSystem.QSSNetBase.CoreRoutines.GetFixedLengthString(Trim(qtxtYear.Text), 2, "0"c, False))

            Case 3
                DisplayStatus("Year should be 1, 2, or 4 digits")
                Return False

            Case 4
                aMTransCtlSearchParms.Year = Trim(qtxtYear.Text)

        End Select
        aMTransCtlSearchParms.Month = Month
        aMTransCtlSearchParms.RetirementSystem = MTransCtl.eRetirementSystem.PERS
        ' Year is checked before the busy test, so a bad year is reported even during a search.
        If _IsSearching Or _IsProcessing Then
            Return False
        Else
            _MTransCtl.SearchParms = aMTransCtlSearchParms

            Try
                AddHandler _MTransCtl.NotifyGetRecordsDone, New MTransCtl.NotifyGetRecordsDoneEventHandler(AddressOf MTransCtlDataRcvd)

                _IsSearching = True
                _IsProcessing = False

                ' Show progress form
                StartProgress()
                ' The cancel button is enabled only while the search runs, and disabled again on
                ' both the normal and the exception paths.
                ToggleCancelButton(True)

                ' Perform search
                _MTransCtl.GetRecords(EntryPoint._MySocketProxy)

                Do While _IsSearching Or _IsProcessing
                    Application.DoEvents()
                Loop
            Catch ex As Exception
                _IsSearching = False
                _IsProcessing = False
                RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
                ToggleCancelButton(False)
                CloseProgress(False)
                Return False
            End Try
            ToggleCancelButton(False)
            CloseProgress(True)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Detaches itself and stores the result. If reading it fails, _MTransCtlRec stays Nothing, as
    ''' GetMTRANSCTL set it before searching.
    ''' </summary>
    Private Sub MTransCtlDataRcvd()
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd

        _IsProcessing = True
        _IsSearching = False

        Try
            _MTransCtlRec = _MTransCtl.Requested_MTransCtl

        Catch
            ' No Data Returned
        End Try

        _IsProcessing = False

        ' If stop was clicked, the flag is reset and a cancellation message is shown; any record
        ' received is still kept.
        If _StopSearching_Clicked Then
            _StopSearching_Clicked = False
            qlRTStatus.Text = "the search was cancelled"

        End If
    End Sub
    ''' <summary>
    ''' Fills the header: formatted SSN, display name with external references, district, type,
    ''' gender, retirement name, and the retirement-system label built from payroll master and RCA
    ''' control data.
    ''' </summary>
    Private Sub LoadEmpFields()
        Dim Emp_Name As String
        Dim aRetMaster As QSSSystem.Databases.RETSYS.D_RET_MASTER
        Dim aPRTMaster As QSSSystem.Databases.PERPAY.M_PAYROLL_MASTER

        Dim saSearchString As System.Text.StringBuilder
        Dim ERParms(1) As String
        Dim PPMRequest As W4Manager.PPM_REC_REQUEST_BUFFER
        Dim ppmErrorMessage As String

        Dim retSysNo0 As String
        Dim retSysNo1 As String

        Dim ControlSearchParams As GlobalServerCalls.RCAControlSearchParms
        Dim tempRCAControl As GlobalServerCalls.RCAControl

        StartProgress()

        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)
        Emp_Name = ""
        saSearchString = New System.Text.StringBuilder
        ' Name line: displayed name, five spaces, then the two trimmed external-reference parts
        ' joined by one space.
        saSearchString.Append(Employee.getDisplayedName(_CurrentEmployee))
        saSearchString.Append(Space(5))
        ERParms(0) = "" : ERParms(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, ERParms)
        saSearchString.Append(Trim(ERParms(0)))
        saSearchString.Append(Space(1))
        saSearchString.Append(Trim(ERParms(1)))
        DisplayEmployeeName(saSearchString.ToString)

        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType
        SelectByListItemTag(qcboGender, GenderInfoToString(_CurrentEmployee.Gender))

        ' The retirement name comes from the first record in _RetMasters with status "A"; it stays
        ' empty if there is none.
        For Each aRetMaster In _RetMasters
            If aRetMaster.DrmStatus = "A" Then
                Emp_Name = aRetMaster.DrmFirstName & " " & aRetMaster.DrmMidInit & " " & aRetMaster.DrmLastName
                Exit For
            End If
        Next
        Me.qtxtRetireName.Text = Emp_Name
        ' Add RECSYS info
        ' Primary and secondary system numbers

        PPMRequest = New W4Manager.PPM_REC_REQUEST_BUFFER(_CurrentEmployee.DI0SSNKey)
        ppmErrorMessage = Nothing

        aPRTMaster = W4Manager.GetPPMRecord(EntryPoint._MySocketProxy, PPMRequest, ppmErrorMessage)

        ' Catch if software date not yet populated
        If isZeroDate(_SoftwareDate) Then
            Call GlobalServerCalls.GetSoftwareDate(EntryPoint._MySocketProxy, QSSSystem.QSSNetBase.QSSClass.UserYear)
        End If
        If isZeroDate(_SoftwareDate) Then

        End If
        ControlSearchParams = New GlobalServerCalls.RCAControlSearchParms(EntryPoint._MySocketProxy.ServerDataType)
        ControlSearchParams.District = _CurrentEmployee.District
        ControlSearchParams.JobCode = "0"
        ControlSearchParams.Year = QSSSystem.QSSNetBase.QSSClass.UserYear
        ControlSearchParams.SSN = _CurrentEmployee.SSN
        ControlSearchParams.SystemDate = getCCYYMMDDStringFromDate(_SoftwareDate)

        tempRCAControl = GlobalServerCalls.GetRCAControl(EntryPoint._MySocketProxy, ControlSearchParams)
        retSysNo0 = "" : retSysNo1 = ""
        ' Example: PpmRetSystem 2 and PpmSecRsNo "5" give "02/05". When PpmSecRsNo is Nothing,
        ' retSysNo0 stays empty.
        If Not (aPRTMaster.PpmSecRsNo Is Nothing) Then
            retSysNo0 = aPRTMaster.PpmRetSystem.ToString.PadLeft(2, "0")
            If aPRTMaster.PpmSecRsNo <> "" Then retSysNo0 &= "/" & aPRTMaster.PpmSecRsNo.PadLeft(2, "0")
        End If
        retSysNo1 = ""
        ' A Nothing or empty RcmRetSystem leaves retSysNo1 empty; "1" becomes "01".
        If tempRCAControl.RCACONTROLRec.RcmRetSystem Is Nothing Then
        Else
            If tempRCAControl.RCACONTROLRec.RcmRetSystem = "" Then
            Else
                retSysNo1 = tempRCAControl.RCACONTROLRec.RcmRetSystem.PadLeft(2, "0")
            End If
        End If
        ' Example: "RS: 02/05 (01)". An empty retSysNo1 is padded to "00", giving "RS: 02/05
        ' (00)".
        Me.qlRetSys.Text = "RS: " & retSysNo0 & " (" & retSysNo1.PadLeft(2, "0") & ")"

        CloseProgress(True)

    End Sub

    ''' <summary>
    ''' Fills the grid from _PERSTransData, one row per record. When there is no real data, it shows
    ''' a single blank row whose record becomes element 0. Any exception is swallowed, so the grid
    ''' may be left partly filled.
    ''' </summary>
    Private Sub LoadPersTransFields()
        Dim lRow As Integer
        Dim tRow As QSSSystem.Databases.RETSYS.D_PERS_TRANS

        Try
            tRow = NewDpt()

            ' A missing array becomes one element, so index 0 can be read below.
            If _PERSTransData Is Nothing Then
                ReDim _PERSTransData(0)
            End If
            ' Clear rows
            With qgRetTrans
                .Rows.Clear()
                ' _AddingRows is True only while rows are being created, and is reset on both
                ' paths.
                _AddingRows = True
                ' Data counts as real only when the first record has a non-blank DptStatus; rows
                ' are then added for every record.
                If _PERSTransData.Length > 0 AndAlso Trim(_PERSTransData(0).DptStatus).Length > 0 Then
                    .Rows.Add(_PERSTransData.Length)
                    Call InitNewRow(_PERSTransData.Length) ' added 13 apr 2010
                Else
                    ' Blank rows
                    InitNewRow(0) ' Added 5/27/2010
                    ' The blank row's Tag record is stored as element 0, so the data array and the
                    ' grid stay paired.
                    _PERSTransData(0) = .Rows(0).Tag ' transaction record
                    _AddingRows = False
                    Exit Sub
                End If
                _AddingRows = False
                lRow = 0

                For Each tRow In _PERSTransData
                    ' Loaded records are tagged "Original". The third argument is True when the
                    ' record's coverage code is blank.
                    tRow.Tag = "Original"
                    LoadPersTransField(lRow, tRow, String.IsNullOrEmpty(Trim(tRow.DptPersCoverageCode)))
                    lRow += 1
                Next

                ' Sorting happens once, after every row has been filled.
                SortGrid()
            End With
        Catch ex As Exception

        End Try

    End Sub

End Class
