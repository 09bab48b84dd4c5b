Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase

Partial Friend Class FrmSTRSData
    Inherits System.Windows.Forms.Form

#Region "Form Setup"
    Private components As System.ComponentModel.IContainer
    Friend WithEvents colAuditID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colAuditTime As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSort As System.Windows.Forms.DataGridViewTextBoxColumn

    ''' <summary>
    ''' Backing value of Mode, written only by the Mode setter, so it can hold a changing mode only
    ''' while the link node's flag is "W".
    ''' </summary>
    Private _MyMode As DATA_FORM_MODE
    ''' <summary>
    ''' Set True by grid cell edits and by an import that brings rows, and cleared by
    ''' ResetDirtyFlag; closing, changing employee and pool navigation check it before they discard
    ''' the screen.
    ''' </summary>
    Private _IsDirty As Boolean
    ''' <summary>
    ''' Cleared at the start of each SaveData and set True only when there was nothing to save or
    ''' the server update succeeded; Save and Close and pool navigation read it right after calling
    ''' SaveData to decide whether to go on.
    ''' </summary>
    Private _IsSaved As Boolean
    ''' <summary>
    ''' Stays False until the end of Load, so the CurrentEmployee setter never asks about unsaved
    ''' changes while the form is being built.
    ''' </summary>
    Private _IsLoaded As Boolean
    Private _CloseCaller As Object
    ''' <summary>
    ''' Its NotifyGetRecordsDone event fills the retiree name and ends the wait loop in DisplayData.
    ''' </summary>
    Private WithEvents _RetMaster As New RetMaster

    Public Sub New()
        ' Passes Nothing on as the employee, so the form starts with no employee data until Load
        ' assigns one.
        MyClass.New(Nothing)
    End Sub

    Public Sub New(ByVal CurrentEmployee As Employee.EMP_DATA)
        InitializeComponent()
        ' Writes the field rather than the property, because the property setter runs DisplayData
        ' and Search, which need the grid and status strips that Load sets up later.
        _CurrentEmployee = CurrentEmployee
        LoadSTRSMonthCombo(qcboMonth)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' The link node whose SecurityFlag the Mode setter checks, only at the moment Mode is
    ''' assigned, so this must be set before Mode to allow a changing mode.
    ''' </summary>
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These columns stay in the grid for the code that fills and sorts rows, but the user does
        ' not see them.
        qgRetTrans.Columns("colRowNumber").Visible = False
        qgRetTrans.Columns("colSeqNo").Visible = False
        qgRetTrans.Columns("colSort").Visible = False
        ' The grid writes its exported and imported files under the user's data path in a temp
        ' folder.
        qgRetTrans.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        ' GetMTRANSCTL sets its search parameters and completion handler on this instance.
        MTransCtl = New MTransCtl
        qlRTStatus.Text = ""
        SetUpStatusStrips()
        SetupMenuIcons()
        SetupGender()
        SetGridColumnWidths()
        SetupPresetDate(False)
        ' Set before the employee is assigned below, so later employee changes go through the
        ' unsaved-changes check.
        _IsLoaded = True
        ' Registers this form with EntryPoint so other parts of the program can reach it.
        EntryPoint._STRSDataForm = Me
        ' Assigning through the property, not the field, runs DisplayData and Search for the
        ' employee selected in the main form; nothing is dirty yet, so no prompt appears.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        ShowMTRANSCTLStatus()
    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt appears only in a changing mode with unsaved edits; cancelling keeps the form
        ' open and also skips saving the column widths.
        If Mode <> DATA_FORM_MODE.ViewOnlyMode AndAlso IsDirty AndAlso Not ConfirmClose(Description(), "Confirm Closing ") Then
            e.Cancel = True
            Exit Sub
        End If
        tmrCloseProgress.Enabled = False
        SaveColumnWidths()
    End Sub

    Private Sub SetUpStatusStrips()
        ' DisplayStatus and DisplayMode test this manager for Nothing because they can run before
        ' Load creates it.
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.Standard, DATA_FORM_MODE.ChangeMode)
        tspProgress = _SSManager.ProgressbarPanel
        ' The progress panel may be Nothing; when present it stays hidden until progress is shown.
        If tspProgress IsNot Nothing Then tspProgress.Visible = False
    End Sub

    ''' <summary>
    ''' Each call pairs a menu item with its toolbar button and gives both the same icon key.
    ''' </summary>
    Private Sub SetupMenuIcons()
        Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
        SetupMenuAndButton(tsmOutputGrid, tsbOutputGrid, "icoTABLE24", Nothing)
        SetupMenuAndButton(mnuImportData, tsbImportData, "icoQUICKADD24", Nothing)
        SetupMenuAndButton(tsmSave, tsbSave, "icoDISJ24", Nothing)
        SetupMenuAndButton(tsmSaveClose, tsbSaveClose, "icoFOLDERANDDISK24", Nothing)
        SetupMenuAndButton(tsmSearch, tsbSearch, "icoBINOCULR24", Nothing)
        SetupMenuAndButton(tsmClearRow, tsbClearRow, "icoERASE24", Nothing)
        SetupMenuAndButton(tsmPrint, tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(tsmFirst, tsbFirst, "icoSTART24", Nothing)
        SetupMenuAndButton(tsmPrevious, tsbPrevious, "icoPREVIOUS24", Nothing)
        SetupMenuAndButton(tsmNext, tsbNext, "icoNEXT24", Nothing)
        SetupMenuAndButton(tsmLast, tsbLast, "icoLAST24", Nothing)
    End Sub

    ''' <summary>Each item shows the gender description and carries the code that DisplayData selects by.</summary>
    Private Sub SetupGender()
        ' Cleared first so calling this again does not duplicate the gender entries.
        qcboGender.Items.Clear()
        Array.ForEach(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray(), Sub(s As String) qcboGender.AddItem(GetGenderDescription(s), s))
    End Sub
#End Region

#Region "Properties"
    Public Property CurrentEmployee As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            ' Asks only after Load, with unsaved edits, and when the new SSN differs; with the
            ' same SSN there is no prompt, and the screen is still redisplayed and searched again.
            If _IsLoaded AndAlso _IsDirty AndAlso _CurrentEmployee.SSN <> value.SSN Then
                ' Cancel leaves the property without storing the new employee, so the screen and
                ' its edits stay as they were.
                If MessageBox.Show("Changes have not been saved." & vbNewLine & "Change employee and lose changes?", "Confirm Lose Changes",
                                   MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Cancel Then Exit Property
            End If
            ' Stored before DisplayData and Search because both read the current employee.
            _CurrentEmployee = value
            DisplayData()
            Search()
        End Set
    End Property

    ''' <summary>Only a node the user may change ("W") leaves the form in a changing mode.</summary>
    Public Property Mode As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As DATA_FORM_MODE)
            ' Example: asking for ChangeMode while the link node is Nothing or has a flag other
            ' than "W" stores ViewOnlyMode; with "W" ChangeMode is kept.
            If Value <> DATA_FORM_MODE.ViewOnlyMode AndAlso (_MyLinkNode Is Nothing OrElse _MyLinkNode.SecurityFlag <> "W") Then Value = DATA_FORM_MODE.ViewOnlyMode
            _MyMode = Value
            ' The status panel and control states are refreshed on every assignment, even when the
            ' mode does not change.
            DisplayMode()
            EnableDisableFields()
        End Set
    End Property

    ''' <summary>
    ''' Read-only from outside; callers can only clear the flag through ResetDirtyFlag.
    ''' </summary>
    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property
#End Region

#Region "Display"
    Public Sub DisplayStatus(ByVal message As String)
        ' Any failure while writing the log is swallowed, so the message still reaches the status
        ' strip.
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Name)
        Catch ex As Exception
        End Try
        If _SSManager IsNot Nothing Then _SSManager.setStatusMessage(message)
    End Sub

    Public Sub DisplayMode()
        ' Does nothing until the status strip manager and its mode panel exist.
        If _SSManager IsNot Nothing AndAlso _SSManager.DataAccessModePanel IsNot Nothing Then _SSManager.DataAccessModePanel.Text = ModeString(Mode)
    End Sub

    ''' <summary>Saving, importing and copying rows need a changing mode; import and copy also an open period.</summary>
    Private Sub EnableDisableFields()
        ' Example: in ChangeMode with a period status other than "O" or "R", save stays enabled
        ' and the grid editable, but import and copying rows are disabled.
        Dim canChange As Boolean = (Mode = DATA_FORM_MODE.ChangeMode OrElse Mode = DATA_FORM_MODE.AddMode)
        Dim isOpen As Boolean = canChange AndAlso (_MTransCtlRec.MtcStatus = "O" OrElse _MTransCtlRec.MtcStatus = "R")
        tsmSave.Enabled = canChange
        tsbSave.Enabled = canChange
        tsmSaveClose.Enabled = canChange
        tsbSaveClose.Enabled = canChange
        ' The grid accepts edits only in ChangeMode or AddMode.
        qgRetTrans.ReadOnly = Not canChange
        mnuImportData.Enabled = isOpen
        tsbImportData.Enabled = isOpen
        tsbCopyRow.Enabled = isOpen
        btnSSN.Enabled = EnableSSNBtn()
    End Sub

    ''' <summary>
    ''' Clears the grid, fills the header fields from the current employee, then asks for retirement
    ''' master records and waits until the completion event clears _IsProcessing.
    ''' </summary>
    Public Sub DisplayData()
        qgRetTrans.Rows.Clear()
        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)
        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType
        SelectByListItemTag(qcboGender, GenderInfoToString(_CurrentEmployee.Gender))
        ' Blanked first so the name of the previous employee does not remain when no active record
        ' comes back.
        qtxtRetireName.Text = ""
        ' Without an SSN only the header is shown and no request is made.
        If _CurrentEmployee.SSN Is Nothing Then Exit Sub
        ' The search parameters are read, changed and assigned back as a whole.
        Dim p As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        p.SSN = _CurrentEmployee.SSN
        p.District = _CurrentEmployee.District
        p.Status = "  "
        _RetMaster.SearchParms = p
        ' Raised before the request, so a completion that fires during GetRecords is not
        ' overwritten and the loop below can end.
        _IsProcessing = True
        _RetMaster.GetRecords(EntryPoint._MySocketProxy)
        ' DoEvents keeps window messages moving so the completion event can arrive; user input is
        ' also handled during this wait.
        Do While _IsProcessing
            Application.DoEvents()
        Loop
    End Sub

    Private Sub _RetMaster_NotifyGetRecordsDone() Handles _RetMaster.NotifyGetRecordsDone
        ' Each record is parsed by the server's data type; every one with status "A" writes the
        ' name, so with several the last one shown wins.
        For Each rec As String In _RetMaster.Requested_RetMaster
            Dim rm As D_RET_MASTER = New D_RET_MASTER().FromString(rec, EntryPoint._MySocketProxy.ServerDataType)
            If Trim(rm.DrmStatus) = "A" Then qtxtRetireName.Text = Trim(rm.DrmFirstName) & " " & Trim(rm.DrmMidInit) & " " & Trim(rm.DrmLastName)
        Next
        ' Releases the wait loop in DisplayData.
        _IsProcessing = False
    End Sub

    ''' <summary>The transactions found, one row each (sorted by status and sequence), or one blank new row.</summary>
    Private Sub LoadStrsTransFields()
        ' A Nothing array becomes a one-element array so that index 0 below can be read.
        If _STRSTransData Is Nothing Then ReDim _STRSTransData(0)
        With qgRetTrans
            .Rows.Clear()
            ' A blank status in the first entry means no transactions, and only the empty new row
            ' at index 0 is prepared.
            If Trim(_STRSTransData(0).DstStatus) = "" Then
                InitNewRow(0)
            Else
                ' Example: three transactions add rows 0 to 2 for the records, and row 3 is
                ' prepared by InitNewRow as the new row.
                .Rows.Add(_STRSTransData.Length)
                InitNewRow(_STRSTransData.Length)
                For row As Integer = 0 To _STRSTransData.Length - 1
                    ' Marks loaded records as "Original", unlike rows tagged "New", which the
                    ' dirty-state handler recognises.
                    _STRSTransData(row).Tag = "Original"
                    LoadStrsTransField(row, _STRSTransData(row))
                Next
                ' Drops any edit left pending by filling the cells.
                .CancelEdit()
                SortGrid()
            End If
        End With
        ' A freshly loaded grid counts as unchanged, and the controls follow the period status now
        ' held.
        ResetDirtyFlag()
        EnableDisableFields()
    End Sub

    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>TransCtl tells of a saved period; the screen showing that period looks it up again.</summary>
    Public Sub ReportingPeriodWasUpdated(ByVal fullyear As Integer, ByVal month As Integer)
        ' Searches again only when both the year and the month ID are numeric and match the
        ' updated period after the year is expanded to four digits; otherwise the screen is left
        ' alone.
        If IsNumeric(qtxtYear.Text) AndAlso IsNumeric(MonthID()) AndAlso CInt(MonthID()) = month AndAlso CInt(CoreRoutines.getFullYear(qtxtYear.Text)) = fullyear Then Search()
    End Sub
#End Region

#Region "Reporting period"
    ''' <summary>Reads the reporting-period control record of the year and month ID shown; False when it could not be asked for.</summary>
    Private Function GetMTRANSCTL() As Boolean
        Dim p As New MTransCtl.MTransCtlSearchParms
        ' Only the length decides the branch: one or two characters are brought to two with "0"
        ' and expanded by getFullYear, four are used as typed, and three or more than four stop
        ' with a message.
        Select Case Trim(qtxtYear.Text).Length
            Case 1, 2
                p.Year = CoreRoutines.getFullYear(CoreRoutines.GetFixedLengthString(Trim(qtxtYear.Text), 2, "0"c, False))
            Case 4
                p.Year = Trim(qtxtYear.Text)
            Case 0
                DisplayStatus("Year is required for search")
                Return False
            Case Else
                DisplayStatus("Year should be 1, 2, or 4 digits")
                Return False
        End Select
        p.Month = MonthID()
        p.RetirementSystem = MTransCtl.eRetirementSystem.STRS
        ' Cleared before asking, so the record of a previously shown period is not kept if no
        ' answer replaces it.
        _MTransCtlRec = Nothing
        MTransCtl.SearchParms = p
        ' Added for each request and removed by the handler itself, so repeated searches do not
        ' stack handlers.
        AddHandler MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
        ' Set before the request for the same reason as in DisplayData: an early completion must
        ' be able to end the loop.
        _IsSearching = True
        StartProgress()
        MTransCtl.GetRecords(EntryPoint._MySocketProxy)
        Do While _IsSearching
            Application.DoEvents()
        Loop
        CloseProgress(True)
        ' True means the request was made, not that a control record came back.
        Return True
    End Function

    Private Sub MTransCtlDataRcvd()
        RemoveHandler MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
        _MTransCtlRec = MTransCtl.Requested_MTransCtl
        _IsSearching = False
    End Sub
#End Region

#Region "Save"
    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

    ''' <summary>A changed or new row's rules; MsgOut tells what is wrong and FieldName the first field at fault.</summary>
    Private Function ValidateData(ByVal dst As D_STRS_TRANS, ByRef MsgOut As String, ByRef FieldName As String) As Boolean
        ' Messages build up across all checks, while FieldName keeps only the first field found at
        ' fault in the order checked.
        MsgOut = ""
        FieldName = ""
        ' Trimmed and upper-cased, so " a" passes as "A".
        Dim st As String = Trim(dst.DstStatus).ToUpper
        ' Example: status "B" together with gross 150000 yields both messages, and FieldName is
        ' "DstStatus".
        If st <> "A" AndAlso st <> "I" AndAlso st <> "X1" AndAlso st <> "X2" AndAlso st <> "X3" Then
            MsgOut &= "Status must be A, X1, X2, X3, or I.  "
            FieldName = "DstStatus"
        End If
        If Not IsNumeric(dst.DstMembCode) Then
            MsgOut &= "Member code is always required.  "
            If FieldName = "" Then FieldName = "DstMembCode"
        End If
        If Not IsNumeric(dst.DstRetPayCode) Then
            MsgOut &= "Pay code is required.  "
            If FieldName = "" Then FieldName = "DstRetPayCode"
        End If
        If Not IsNumeric(dst.DstRetContCode) Then
            MsgOut &= "Contributions code is required.  "
            If FieldName = "" Then FieldName = "DstRetContCode"
        End If
        ' Gross must lie strictly between -100000 and 100000: 99999.99 passes and 100000 fails.
        If dst.DstRetGross <= -100000 OrElse dst.DstRetGross >= 100000 Then
            MsgOut &= "Pay Earnings out of range.  "
            If FieldName = "" Then FieldName = "DstRetGross"
        End If
        ' The rate may be 0 but must stay below 100.
        If dst.DstRetRate < 0 OrElse dst.DstRetRate >= 100 Then
            MsgOut &= "Contributions Rate is out of range.  "
            If FieldName = "" Then FieldName = "DstRetRate"
        End If
        ' Equal begin and end dates pass; only an end date earlier than the begin date fails.
        If dst.DstServBeganDate > dst.DstServEndedDate Then
            MsgOut &= "The service end date cannot be before the service begin date.  "
            If FieldName = "" Then FieldName = "DstServBeganDate"
        End If
        If Not IsNumeric(dst.DstWrNo) Then
            MsgOut &= "Warrant # is required.  "
            If FieldName = "" Then FieldName = "DstWrNo"
        End If
        ' True only when no check added a message.
        Return MsgOut = ""
    End Function

    ''' <summary>Sends the changed and new rows of the period to the server, then searches again.</summary>
    Public Sub SaveData(ByVal data As Object)
        ' Both flags are reset so that the outcome of an earlier save cannot leak into this one.
        _IsSaved = False
        _HadErrorOnRecordsSave = False
        Dim recs() As D_STRS_TRANS = GetRecordsForSave(True)
        ' When gathering the records raised the error flag, nothing is sent and _IsSaved stays
        ' False, so Save and Close keeps the form open.
        If _HadErrorOnRecordsSave Then Exit Sub
        ' A first record without an SSN counts as nothing to save, and the form is treated as
        ' saved and unchanged.
        If recs(0).DstSsn Is Nothing Then
            DisplayStatus("Nothing to save")
            _IsSaved = True
            ResetDirtyFlag()
            Exit Sub
        End If
        ' The period sent is the screen's year expanded to four digits and its month ID; RecCount
        ' is the number of records gathered.
        Dim p As New STRSTrans.STRSTransUpdateParms With {.District = _CurrentEmployee.District, .EmployeeSSN = _CurrentEmployee.SSN,
            .ReportingPeriodYearYYYY = CoreRoutines.getFullYear(qtxtYear.Text), .ReportingPeriodMonthMM = MonthID(), .RecCount = recs.Length}
        If EntryPoint._STRSData.Update(EntryPoint._MySocketProxy, p, recs) Then
            _IsSaved = True
            ResetDirtyFlag()
            DisplayStatus("Update Succeeded")
            MessageBox.Show("Update Succeeded", "STRS Transactions Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Searching again after a successful update reloads the period from the server.
            Search()
        Else
            ' On failure _IsSaved stays False and the dirty flag is kept, so the edits remain on
            ' screen.
            DisplayStatus("Update Failed")
            MessageBox.Show("Update Failed", "STRS Transactions Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Public Sub CloseForm(ByVal caller As Object)
        ' Records the object that asked for the close before closing runs the FormClosing checks.
        _CloseCaller = caller
        Close()
    End Sub

    ''' <summary>Reads a file into new rows (the grid's import of its visible data columns).</summary>
    Private Sub BulkImport()
        ' Visible columns in collection order, except the three audit columns, define the file
        ' layout.
        Dim cols As List(Of DataGridViewColumn) = qgRetTrans.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible AndAlso c.Name <> "colAuditDate" AndAlso c.Name <> "colAuditTime" AndAlso c.Name <> "colAuditID").ToList()
        qgRetTrans.ImportProcessEveryAcctLine = True
        qgRetTrans.ImportColumns = cols.Count
        For i As Integer = 0 To cols.Count - 1
            qgRetTrans.ImportColumnDataName(i) = cols(i).Name
            qgRetTrans.ImportColumnHeader(i) = cols(i).HeaderText
            ' Every column is read as text; the maximum length comes from a text column's
            ' MaxInputLength, otherwise 200.
            qgRetTrans.ImportColumnType(i) = TELTANORGridNET.ColumnImportType.cImportString
            qgRetTrans.ImportColumnMaxLen(i) = If(TypeOf cols(i) Is DataGridViewTextBoxColumn, CType(cols(i), DataGridViewTextBoxColumn).MaxInputLength, 200)
        Next
        ' If the user cancels or the file cannot be read, no rows are added and the dirty flag is
        ' untouched.
        If Not qgRetTrans.ImportUserData() Then Exit Sub
        For i As Integer = 0 To qgRetTrans.ImportRows - 1
            qgRetTrans.AddRow()
            ' The row just added sits one above the trailing new row; example: three data rows
            ' plus the new row give a count of 5 after AddRow, so index 3.
            Dim row As Integer = qgRetTrans.RowCount - 2
            InitNewRow(row)
            For Each c As DataGridViewColumn In cols
                Dim v As Object = qgRetTrans.ImportGetCellData(i, c.Name)
                If c.Name = "colStatus" Then
                    ' Imported rows are always marked "new", whatever the file holds in this
                    ' column.
                    qgRetTrans.SetCellValue(c.Index, row, "new")
                ElseIf c.Name = "colExtValidFlag" Then
                    ' Only "Y" or "TRUE", in any case and after trimming, become True; every other
                    ' value becomes False.
                    qgRetTrans.SetCellValue(c.Index, row, CStr(v).Trim.ToUpper = "Y" OrElse CStr(v).Trim.ToUpper = "TRUE")
                Else
                    qgRetTrans.SetCellValue(c.Index, row, v)
                End If
            Next
        Next
        ' An import that brings at least one row marks the form dirty.
        _IsDirty = qgRetTrans.ImportRows > 0
    End Sub
#End Region

#Region "Employee navigation"
    ''' <summary>Moves to the employee of the search pool that pick chooses from (current index, count), after saving or dropping changes.</summary>
    Private Sub ShowPoolEmployee(ByVal pick As Func(Of Integer, Integer, Integer))
        ' Nothing happens when there is no pool or the current employee is not found in it.
        If EmployeeLoader.EmployeePoolArray Is Nothing Then Exit Sub
        Dim current As Integer = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
        If current < 0 Then Exit Sub
        Dim target As Integer = pick(current, EmployeeLoader.EmployeePoolArray.Length)
        ' Example: Previous at index 0 gives -1 and First at index 0 gives the same index, so both
        ' return before any prompt.
        If target < 0 OrElse target >= EmployeeLoader.EmployeePoolArray.Length OrElse target = current Then Exit Sub
        ' The prompt appears only in a changing mode with unsaved edits; Yes moves on only after a
        ' successful save, Cancel stays, and No clears the flag so the CurrentEmployee setter does
        ' not ask again.
        If Mode <> DATA_FORM_MODE.ViewOnlyMode AndAlso _IsDirty Then
            Select Case MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    SaveData(Nothing)
                    If Not _IsSaved Then Exit Sub
                Case DialogResult.Cancel
                    Exit Sub
                Case Else
                    ResetDirtyFlag()
            End Select
        End If
        ' The property setter redisplays the new employee and searches again.
        CurrentEmployee = EDFromEmployeePoolArray(target)
        Activate()
    End Sub

    Private Sub ShowFirstEmployee()
        ShowPoolEmployee(Function(i, n) 0)
    End Sub

    Private Sub ShowPreviousEmployee()
        ShowPoolEmployee(Function(i, n) i - 1)
    End Sub

    Private Sub ShowNextEmployee()
        ShowPoolEmployee(Function(i, n) i + 1)
    End Sub

    Private Sub ShowLastEmployee()
        ' The last index; with five employees in the pool the target is 4.
        ShowPoolEmployee(Function(i, n) n - 1)
    End Sub
#End Region

#Region "Menu and grid events"
    Private Sub tsmClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click
        ' Goes through CloseForm so the sender is recorded; both close paths pass through the
        ' FormClosing checks.
        CloseForm(sender)
    End Sub

    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click
        Close()
    End Sub

    Private Sub tsbFirst_Click(sender As Object, e As EventArgs) Handles tsbFirst.Click, tsmFirst.Click
        ShowFirstEmployee()
    End Sub

    Private Sub tsbPrevious_Click(sender As Object, e As EventArgs) Handles tsbPrevious.Click, tsmPrevious.Click
        ShowPreviousEmployee()
    End Sub

    Private Sub tsbNext_Click(sender As Object, e As EventArgs) Handles tsbNext.Click, tsmNext.Click
        ShowNextEmployee()
    End Sub

    Private Sub tsbLast_Click(sender As Object, e As EventArgs) Handles tsbLast.Click, tsmLast.Click
        ShowLastEmployee()
    End Sub

    Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click, tsmSave.Click
        SaveData(Nothing)
    End Sub

    Private Sub tsbSaveClose_Click(sender As Object, e As EventArgs) Handles tsbSaveClose.Click, tsmSaveClose.Click
        SaveData(Nothing)
        ' Closes only after a successful or empty save; the dirty flag is then clear, so
        ' FormClosing does not ask again.
        If _IsSaved Then Close()
    End Sub

    Private Sub tsbOutputGrid_Click(sender As Object, e As EventArgs) Handles tsbOutputGrid.Click, tsmOutputGrid.Click
        qgRetTrans.OutputGrid()
    End Sub

    Private Sub tsbPrintForm_Click(sender As Object, e As EventArgs) Handles tsbPrintForm.Click, tsmPrint.Click
        PrintForm()
    End Sub

    Private Sub mnuImportData_Click(sender As Object, e As EventArgs) Handles mnuImportData.Click, tsbImportData.Click
        ' The wait cursor doubles as a busy flag, so a second click during an import is ignored.
        If Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Cursor = Cursors.WaitCursor
            BulkImport()
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub mnuQlipboard_Click(sender As Object, e As EventArgs) Handles mnuQlipboard.Click
        ' Opens a separate non-modal window for the current employee.
        Dim frm As New frmSTRSQlipboard(_CurrentEmployee)
        frm.Show()
    End Sub

    Private Sub tsmShowThis_Click(sender As Object, e As EventArgs) Handles tsmShowThis.Click
        ' The current employee is turned into an Employee object so the loader can match the
        ' windows that belong to it.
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

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub

    Private Sub tsbPrintForm_MouseEnter(sender As Object, e As EventArgs) Handles tsmFile.MouseEnter, tsmOptions.MouseEnter,
        tsbFirst.MouseEnter, tsbPrevious.MouseEnter, tsbNext.MouseEnter, tsbLast.MouseEnter,
        tsbSave.MouseEnter, tsbPrintForm.MouseEnter, tsbSaveClose.MouseEnter, tsbClose.MouseEnter
        ' Hovering over the menus or toolbar brings the window forward only when that user setting
        ' is on.
        If SettingsActivateWindowOnMouseHover Then Activate()
    End Sub

    Private Sub qtxtYear_Enter(sender As Object, e As EventArgs) Handles qtxtYear.Enter
        ' Selecting the whole year lets typing replace it.
        qtxtYear.SelectAll()
    End Sub

    ''' <summary>A contribution code left that is not a number is blanked.</summary>
    Private Sub qgRetTrans_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles qgRetTrans.CellLeave
        ' Header cells (row index -1) and the trailing new row are skipped.
        If e.RowIndex < 0 OrElse qgRetTrans.Rows(e.RowIndex).IsNewRow Then Exit Sub
        Dim c As DataGridViewCell = qgRetTrans.Rows(e.RowIndex).Cells("colRetContCode")
        ' Nothing is left alone; example: "A1" becomes "", while "12" is kept.
        If c.Value IsNot Nothing AndAlso Not IsNumeric(c.Value) Then c.Value = ""
    End Sub

    ''' <summary>An edit makes the form dirty; a cell edited on an added row marks it "new".</summary>
    Private Sub qgRetTrans_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles qgRetTrans.CurrentCellDirtyStateChanged
        With qgRetTrans
            ' Only rows whose Tag holds a record take part; other rows do not mark the form dirty.
            If .CurrentCell Is Nothing OrElse .CurrentRow.Tag Is Nothing Then Exit Sub
            Dim dst As D_STRS_TRANS = CType(.CurrentRow.Tag, D_STRS_TRANS)
            ' Editing any cell other than Status on a row tagged "New" sets its Status to "new",
            ' so a value the user typed into Status is not overwritten.
            If dst.Tag IsNot Nothing AndAlso dst.Tag.ToString = "New" AndAlso .CurrentCell.OwningColumn.Name <> "colStatus" Then .CurrentRow.Cells("colStatus").Value = "new"
            _IsDirty = True
        End With
    End Sub
#End Region
End Class
