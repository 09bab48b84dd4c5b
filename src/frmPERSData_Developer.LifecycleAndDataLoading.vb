' Loads a PERS member's retirement master records and a monthly PERS transaction-control record
' from the server through the socket proxy, and fills the transaction grid with one row per PERS
' transaction. The Load handler sets up the grid, combos and preset date, then assigns
' CurrentEmployee, whose setter runs DisplayData and Search. Each server request follows one
' pattern: set search parameters, attach a completion handler, set _IsSearching, call GetRecords,
' then pump Application.DoEvents until the handler has cleared both _IsSearching and
' _IsProcessing. Closing the form may prompt to save, records the shown year and month in
' _PERSPresetDate, and lowers the shared instance count that Load raised.
Imports QSSSystem.Databases
Imports QSSSystem.Databases.DataTypes
Imports QSSSystem.GUI.Controls
Imports QSSSystem.Databases.RETSYS
Imports QSSSystem.Socket
Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.QSSNetBase.FormRoutines
Imports QSSSystem.QSSNetBase
Imports QSSSystem.QSSNetBase.Utility
Imports QSSSystem.QSSNetDB
Imports QSSSystem

Partial Friend Class frmPERSData_Developer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The completion handlers for these objects are attached with AddHandler just before each
    ''' request and removed in the callback or on failure, so none stays attached between searches.
    ''' </summary>
    Private WithEvents _RetMaster As New QSSSystem.Databases.RETSYS.RetMaster
    Private WithEvents _MTransCtl As New QSSSystem.Databases.RETSYS.MTransCtl
    Private _SSNClass As New SSNClass
    ''' <summary>
    ''' These two values are kept at form level.
    ''' </summary>
    Private m_Middle As Single = 0.0F
    Private m_Delta As Single = 0.1F
    Private _DEFAULTDESC As String = "PERS Data (CARTRP)"

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' The month combo is filled in the constructor, so its items already exist when the Load
        ' handler sets up the preset date and the first search reads the selected month.
        LoadPERSMonthCombo2(qcboMonth)
    End Sub

    Public Property MyLinkNode As LinkNode

    ''' <summary>
    ''' Any global progress display is closed whenever the form gains focus; errors are ignored so
    ''' activation never fails because of it.
    ''' </summary>
    Private Sub DataForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Try

            QSSGlobal.CloseProgress()

        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim ans As DialogResult
        Dim myYear As Integer
        Dim myMonth As Integer

        ' Cleared at the start so a cancel from an earlier close attempt is not reported again.
        _CloseCancelled = False

        ' The save prompt appears only when the form is in an editing mode and has changes;
        ' inactive mode never prompts.
        If Mode <> DATA_FORM_MODE.FORM_MODE_INACTIVE AndAlso IsDirty Then
            ans = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", _
                                        "Save Dialog", _
                                        MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, _
                                        MessageBoxDefaultButton.Button1, _
                                        "OK", "Yes", "No", "Cancel", "Abort", _
                                        "Retry", "Ignore", 0, Nothing, _
                                        ContentAlignment.TopLeft, ImageLayout.Center)
            ' Cancel stops the close and sets _CloseCancelled so code that started the close can
            ' tell it did not happen.
            If ans = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                _CloseCancelled = True
                Exit Sub
            ElseIf ans = Windows.Forms.DialogResult.Yes Then
                ' After SaveData returns, the close goes ahead.
                SaveData(Nothing)
            End If
        End If

        ' The year and month on screen are kept in _PERSPresetDate as the first day of that month.
        ' The month is clamped into 1..12 before DateSerial, so 0 becomes January and 13 becomes
        ' December.
        If (IsNumeric(qtxtYear.Text)) Then
            myYear = CInt(getFullYear(qtxtYear.Text))
            myMonth = CInt(Month())
            If myMonth < 1 Then
                myMonth = 1
            ElseIf myMonth > 12 Then
                myMonth = 12
            End If
            _PERSPresetDate = DateSerial(myYear, myMonth, 1)
        End If

        ' Both timers are stopped so their ticks do not run against a form that is closing.
        tmrCloseProgress.Enabled = False
        tmrRotate.Enabled = False

        ' Matches the increment in the Load handler.
        _InstanceCount -= 1
    End Sub

    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Icon = QSSGlobal.GetQSSIcon("icoCONTACT24")

        ' Sequence, sort-key and row-number columns stay in the grid for sorting and lookup but
        ' are hidden from the user.
        With qgRetTrans
            .Columns("colSeqNo").Visible = False
            .Columns("colSort").Visible = False
            .Columns("colRowNumber").Visible = False
        End With

        btnRegressPeriod.Visible = False

        _MTransCtl = New QSSSystem.Databases.RETSYS.MTransCtl

        qlRTStatus.Text = ""
        qlRetSys.Text = "(RS: 02) *"

        SetUpStatusStrips()
        SetupMenuIcons()
        SetupGender()
        SetGridColumnWidths()
        ' _IsRegressing is set only for the duration of SetupPresetDate, so code that checks it
        ' during preset setup sees it set.
        _IsRegressing = True
        SetupPresetDate(False)
        _IsRegressing = False

        _InstanceCount += 1

        ' Whether the SSN button is enabled is worked out once, at load.
        btnSSN.Enabled = EnableSSNBtn()

        ' Assigning CurrentEmployee runs DisplayData and Search through the property setter. It
        ' therefore comes after the grid, combos and preset date are ready.
        Me.CurrentEmployee = _mainForm.SelectedEmployee

        ' The form is placed at the screen's top-left corner at a fixed size of 1357 by 1080.
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Height = 1080
        Me.Width = 1357

        ShowMTRANSCTLStatus()
    End Sub

    Private Sub frmPERSData_Developer_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' The caption is rebuilt on every repaint from the form description, " DEVELOPER" and
            ' the district string; failures are ignored so painting continues.
            Call CoreRoutines.SetupFormCaption(Me, Me.Description() & " DEVELOPER", GetDistrictString(), "QSS/OASIS")
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Activate()
    End Sub

    ''' <summary>
    ''' Loads all retirement master records for the current employee's SSN and district, searching
    ''' on a status of two spaces. If a search or processing pass is already running, it returns at
    ''' once without starting another request.
    ''' </summary>
    Private Sub GetRetMaster()

        Dim wkParam As RetMaster.RetMasterSearchParms

        Dim wkRetMaster As New RetMaster

        If _IsSearching Or _IsProcessing Then
            Exit Sub
        Else
            'setup the search parameters
            wkParam = _RetMaster.SearchParms
            With wkParam
                .SSN = _CurrentEmployee.SSN
                .District = _CurrentEmployee.District
                .Status = "  "
            End With
            _RetMaster.SearchParms = wkParam
            'start the progress bar
            Try
                ' The DoEvents loop keeps the UI responsive and lets RetMasterDataRcvd run. The
                ' callback sets _IsProcessing while it converts the records, then clears it, so
                ' the loop ends only after _RetMasters has been rebuilt.
                AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
                _IsSearching = True
                _IsProcessing = False
                StartProgress()
                _RetMaster.GetRecords(_MySocketProxy)

                Do While _IsSearching Or _IsProcessing
                    System.Windows.Forms.Application.DoEvents()
                Loop
            Catch ex As Exception
                'stop the searching
                _IsSearching = False
                _IsProcessing = False
                RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
                CloseProgress(False)
            End Try
            CloseProgress(True)
        End If
    End Sub

    ''' <summary>
    ''' Completion callback for GetRetMaster. It detaches itself first and then changes the flags
    ''' from searching to processing, so the caller's wait loop keeps running until conversion is
    ''' finished.
    ''' </summary>
    Private Sub RetMasterDataRcvd()
        Dim n As Integer
        Dim wkRetMaster As D_RET_MASTER

        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        _IsProcessing = True
        _IsSearching = False

        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch ex As Exception
            ' If the result can't be read, the array is left empty and the wait is released.
            ReDim _RetMasters(-1)
            _IsProcessing = False
            Exit Sub
        End Try

        n = 0
        ' One array slot per returned string: three strings fill indexes 0 to 2. Each string is
        ' parsed using the server's data type.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        For Each strRetMasterRec As String In _RetMasterRecs
            wkRetMaster = New D_RET_MASTER("")
            wkRetMaster = wkRetMaster.FromString(strRetMasterRec, _MySocketProxy.ServerDataType)
            _RetMasters(n) = wkRetMaster
            n += 1
        Next
        ' A freshly loaded record set counts as unchanged.
        _IsDirty = False
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Fetches the PERS transaction-control record for the year and month on screen. False means
    ''' the input was invalid, a search was already running, or the request failed. True means the
    ''' request finished or the cached criteria still match; _MTransCtlRec is Nothing if no record
    ''' came back.
    ''' </summary>
    Private Function GetMTRANSCTL() As Boolean
        Dim myYear As Integer
        Dim strYear As String
        Dim intMonthSelected As Integer
        Dim wkParam As MTransCtl.MTransCtlSearchParms

        'exit function if year is empty
        If Not Integer.TryParse(qtxtYear.Text, myYear) Then
            DisplayStatus("Year is required for search")
            Return False
        End If

        ' One- and two-digit years are allowed and expanded by getFullYear, as are four-digit
        ' years; 245 is rejected here.
        If myYear > 99 AndAlso myYear < 1000 Then '3 digit year entered
            DisplayStatus("Invalid year")
            Return False
        End If

        strYear = getFullYear(myYear.ToString)
        intMonthSelected = qcboMonth.SelectedIndex + 1

        'if search criteria has not changed, then don't search
        If Not _ForceMTRANSCtlSearch AndAlso _
                (IsNumeric(_LastSearchMonth) AndAlso IsNumeric(_LastSearchYear)) AndAlso _
                (strYear = _LastSearchYear AndAlso _LastSearchMonth = Month()) Then
            'since the criteria has not changed and we have the data in the 
            'form level variable, exit this function
            Return True
        End If

        If _IsSearching Or _IsProcessing Then
            Return False
        End If

        'update the current search year, month control
        _LastSearchYear = strYear
        ' The new criteria are recorded before the request, and the text box shows the expanded
        ' year, so the next call compares against what was searched.
        _LastSearchMonth = Month()

        'update the year control on the form
        qtxtYear.Text = _LastSearchYear

        'reset the user clicked on the stop searching button
        _StopSearching_Clicked = False

        'reset the local records variables
        _MTransCtlRec = Nothing

        'setup the parameters to get mtransctl record
        With wkParam
            .Year = strYear
            .Month = _LastSearchMonth
            .RetirementSystem = MTransCtl.eRetirementSystem.PERS
        End With

        _MTransCtl.SearchParms = wkParam
        Try

            AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
            _IsSearching = True
            _IsProcessing = False
            StartProgress()
            ' The cancel button is shown only while the request is outstanding and is hidden again
            ' on both exit paths.
            ToggleCancelButton(True)

            _MTransCtl.GetRecords(_MySocketProxy)

            ' Waits, as in GetRetMaster, until MTransCtlDataRcvd clears both flags.
            Do While _IsSearching Or _IsProcessing
                System.Windows.Forms.Application.DoEvents()
            Loop
        Catch ex As Exception
            'stop the searching
            _IsSearching = False
            _IsProcessing = False
            RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
            ToggleCancelButton(False)
            CloseProgress(False)
            Return False
        End Try
        ToggleCancelButton(False)
        CloseProgress(True)
        Return True
    End Function

    ''' <summary>
    ''' Completion callback for GetMTRANSCTL. If reading the result fails, _MTransCtlRec stays
    ''' Nothing, and the flags are cleared either way so the caller's wait loop ends.
    ''' </summary>
    Private Sub MTransCtlDataRcvd()

        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
        _IsProcessing = True
        _IsSearching = False

        Try
            _MTransCtlRec = _MTransCtl.Requested_MTransCtl
        Catch ex As Exception
            'no data retrieved
        End Try

        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Fills the header fields from the current employee and _RetMasters, with a progress display
    ''' around the work. The two Try blocks are independent, so a failure in the employee fields
    ''' does not skip gender and the retiree name.
    ''' </summary>
    Private Sub LoadEmpFields()
        Dim displayDistrict As String

        StartProgress()

        Try
            ' Without an SSN, the SSN caption, name, district and employee type are left as they
            ' were.
            If _CurrentEmployee.SSN IsNot Nothing Then
                lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)
                ' The displayed name is followed by five spaces and then the two trimmed external
                ' reference values, separated by one space.
                Dim sb As New Text.StringBuilder
                sb.Append(Employee.getDisplayedName(_CurrentEmployee))
                sb.Append(Space(5))
                Dim ref(1) As String
                ref(0) = ""
                ref(1) = ""
                _SSNClass.GetSSN_ExtRef(_CurrentEmployee, ref)
                sb.Append(Trim(ref(0)))
                sb.Append(Space(1))
                sb.Append(Trim(ref(1)))
                DisplayEmployeeName(sb.ToString)
                qtxtDistrict.Text = _CurrentEmployee.District
                qtxtEmpType.Text = _CurrentEmployee.EmpType
            End If
        Catch ex As Exception
            'do nothing
        End Try

        Try
            SelectByListItemTag(qcboGender, GenderInfoToString(_CurrentEmployee.Gender))

            displayDistrict = ""
            ' The first master record with status "A" supplies the retiree name as first name,
            ' middle initial and last name. If none has that status, the box is cleared.
            For Each rm As D_RET_MASTER In _RetMasters
                If rm.DrmStatus = "A" Then
                    displayDistrict = rm.DrmFirstName & " " & rm.DrmMidInit & " " & rm.DrmLastName
                    Exit For
                End If
            Next

            qtxtRetireName.Text = displayDistrict
        Catch ex As Exception
            'do nothing
        End Try

        CloseProgress(True)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from _PERSTransData. A null array is first given one slot so the grid
    ''' always has at least one row.
    ''' </summary>
    Private Sub LoadPersTransFields()

        Dim n As Integer
        Dim dpt As D_PERS_TRANS

        dpt = NewDpt()

        If _PERSTransData Is Nothing Then
            ReDim _PERSTransData(0)
        End If

        With qgRetTrans
            .Rows.Clear()
            ' _AddingRows is set while rows are created so code that checks it can tell these rows
            ' apart from rows the user adds.
            _AddingRows = True

            ' Data counts as present only when the first record has a non-blank status. Otherwise
            ' a single initialised blank row is created and its Tag becomes the only record, so
            ' the array and the grid stay in step.
            If _PERSTransData.Length > 0 AndAlso Trim(_PERSTransData(0).DptStatus).Length > 0 Then
                .Rows.Add(_PERSTransData.Length)
                InitNewRow(_PERSTransData.Length)
            Else
                InitNewRow(0)
                _PERSTransData(0) = CType(.Rows(0).Tag, TELTANORSystem.Databases.RETSYS.D_PERS_TRANS)
                _AddingRows = False
                Exit Sub
            End If

            _AddingRows = False
            n = 0
            ' Each loaded record is tagged "Original". A record with an empty coverage code is
            ' drawn as a blank row.
            For Each dpt In _PERSTransData
                dpt.Tag = "Original"
                LoadPersTransField(n, dpt, String.IsNullOrEmpty(Trim(dpt.DptPersCoverageCode)))
                n = n + 1
            Next

            SortGrid()

        End With
    End Sub

    ''' <summary>
    ''' Writes one D_PERS_TRANS into a grid row and keeps the record itself in the row's Tag. On a
    ''' blank row, zero amounts, service year and month, and the audit date are shown as empty
    ''' rather than 0.
    ''' </summary>
    Private Sub LoadPersTransField(ByVal row As Integer, _
                            ByVal dpt As D_PERS_TRANS, _
                            Optional ByVal BlankRow As Boolean = False)

        Dim wkString As String = ""
        Dim wkSortString As String

        With qgRetTrans

            .Rows(row).Tag = CType(dpt, TELTANORSystem.Databases.RETSYS.D_PERS_TRANS)
            .SetCellValue(.Columns("colRowNumber").Index, row, row.ToString)

            ' The hidden sort key is the status in a 1-character field followed by the sequence
            ' number in a 3-character field filled with '0'. Sorting on it groups rows by status,
            ' then by sequence.
            wkSortString = CoreRoutines.GetFixedLengthString(dpt.DptStatus, 1, " "c, True) & _
                                   CoreRoutines.GetFixedLengthString((dpt.DptSeqNo.ToString), 3, "0"c, False)
            .SetCellValue(.Columns("colSort").Index, row, wkSortString)
            .SetCellValue(.Columns("colSeqNo").Index, row, dpt.DptSeqNo.ToString)

            .SetCellValue(.Columns("colStatus").Index, row, dpt.DptStatus)
            .SetCellValue(.Columns("colPersCoverageCode").Index, row, dpt.DptPersCoverageCode)

            If dpt.DptUnits = 0 Then
                .SetCellValue(.Columns("colUnits").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                ' Non-zero amounts are shown with two decimals, so 1234.5 appears as "1234.50".
                .SetCellValue(.Columns("colUnits").Index, row, Format(dpt.DptUnits, "0.00"))
            End If

            If dpt.DptRetBaseSalary = 0 Then
                .SetCellValue(.Columns("colRetBaseSalary").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colRetBaseSalary").Index, row, Format(dpt.DptRetBaseSalary, "0.00"))
            End If

            .SetCellValue(.Columns("colRetPayCode").Index, row, dpt.DptRetPayCode)

            If dpt.DptRetGross = 0 Then
                .SetCellValue(.Columns("colRetGross").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colRetGross").Index, row, Format(dpt.DptRetGross, "0.00"))
            End If

            If dpt.DptRetRate = 0 Then
                .SetCellValue(.Columns("colRetRate").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colRetRate").Index, row, Format(dpt.DptRetRate, "0.00"))
            End If

            .SetCellValue(.Columns("colRetContCode").Index, row, dpt.DptRetContCode)

            If dpt.DptRetContAmt = 0 Then
                .SetCellValue(.Columns("colRetContAmt").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colRetContAmt").Index, row, Format(dpt.DptRetContAmt, "0.00"))
            End If

            If dpt.DptSurvBen = 0 Then
                .SetCellValue(.Columns("colSurvBen").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colSurvBen").Index, row, Format(dpt.DptSurvBen, "0.00"))
            End If

            .SetCellValue(.Columns("colBoContCode").Index, row, dpt.DptBoContCode)

            If dpt.DptBoContAmt = 0 Then
                .SetCellValue(.Columns("colBoContAmt").Index, row, IIf(BlankRow, "", "0").ToString)
            Else
                .SetCellValue(.Columns("colBoContAmt").Index, row, Format(dpt.DptBoContAmt, "0.00"))
            End If

            .SetCellValue(.Columns("colWorkSched").Index, row, dpt.DptWorkSched)

            .SetCellValue(.Columns("colServYear").Index, row, IIf(BlankRow, "", dpt.DptServYear).ToString)
            .SetCellValue(.Columns("colServMonth").Index, row, IIf(BlankRow, "", dpt.DptServMonth).ToString)

            .SetCellValue(.Columns("colWrNo").Index, row, dpt.DptWrNo)
            .SetCellValue(.Columns("colWrNo2").Index, row, dpt.DptWrNo2)

            .SetCellValue(.Columns("colAuditID").Index, row, dpt.DptAuditId)
            .SetCellValue(.Columns("colAuditDate").Index, row, IIf(BlankRow OrElse isZeroDate(dpt.DptAuditDate), _
                                                                    "", dpt.DptAuditDate.ToShortDateString))
            wkString = HPTimeToStr(dpt.DptAuditTime, True, True, "")
            .SetCellValue(.Columns("colAuditTime").Index, row, wkString)


            'set a conditional formatting
            .Rows(row).ReadOnly = (dpt.DptStatus = "I")

            Try

                ' A row is hidden only when it is inactive, not tagged "New", and inactive rows
                ' are not being shown. If the record's Tag is Nothing, the exception skips the
                ' remaining read-only settings for that row.
                .Rows(row).Visible = (dpt.Tag.ToString = "New") OrElse _
                                        (dpt.DptStatus <> "I") OrElse _
                                        (_ShowInactive = True)
                .Rows(row).Cells("colStatus").ReadOnly = (dpt.DptStatus = "I" Or dpt.DptStatus = "new")

                ' Audit, row-number and sequence cells are always read-only.
                .Rows(row).Cells("colAuditDate").ReadOnly = True
                .Rows(row).Cells("colAuditTime").ReadOnly = True
                .Rows(row).Cells("colAuditID").ReadOnly = True
                .Rows(row).Cells("colRowNumber").ReadOnly = True
                .Rows(row).Cells("colSeqNo").ReadOnly = True

            Catch ex As Exception

            End Try
        End With

    End Sub

    Public Property CallingNode As LinkNode

    ''' <summary>
    ''' Shared counter raised in the Load handler and lowered in FormClosing, so it counts the open
    ''' instances of this form.
    ''' </summary>
    Public Shared Property InstanceCount As Integer
        Get
            Return _InstanceCount
        End Get
        Set(ByVal value As Integer)
            _InstanceCount = value
        End Set
    End Property

    Property CurrentEmployee As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            ' Every assignment reloads the form: _MyID is rebuilt from the SSN and current mode,
            ' then DisplayData and Search run.
            _CurrentEmployee = value
            'the mode can change without the Employee value being set even once
            _MyID = value.SSN & Me.Mode.ToString
            DisplayData()
            Search()
        End Set
    End Property

    Property Mode As ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(value As ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE)
            'DO NOT LET ONLINE MODE SAVE DATA!!!
            If value <> DATA_FORM_MODE.FORM_MODE_INACTIVE AndAlso _
                _MyLinkNode.SecurityFlag <> "W" Then
                value = DATA_FORM_MODE.FORM_MODE_INACTIVE
            End If
            _MyMode = value
            DisplayMode()
            EnableSave()
        End Set
    End Property

    Property ID As String
        Get
            Try
                ' The getter builds the ID from the current SSN and mode each time rather than
                ' returning _MyID, and returns Nothing if that fails.
                Return CurrentEmployee.SSN & Mode.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As String)
            _MyID = value
        End Set
    End Property

#Region "Menu Handlers"

    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        ' Closing goes through CloseForm and then the FormClosing handler, including its save
        ' prompt.
        CloseForm(sender)
    End Sub

    ' | _______________________________________________________________ |
    ' | record navigation                                               |
    ' | ----------------------------------------------------------------|
    ' |
    Private Sub tsbLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbLast.Click
        ' The navigation buttons only call the Show*Employee routines, which pick the employee to
        ' show.
        ShowLastEmployee()
    End Sub

    Private Sub tsbFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFirst.Click
        ShowFirstEmployee()
    End Sub

    Private Sub tsbNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNext.Click
        ShowNextEmployee()
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrevious.Click
        ShowPreviousEmployee()
    End Sub

#End Region

End Class
