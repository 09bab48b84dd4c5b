' Shows one employee's records of four kinds (A, B, C and D) in a single sortable grid, each tied
' to a header record that supplies its pay date and pay name, and opens a per-kind edit dialog for
' the chosen row. Setting CurrentEmployee drives the flow. It calls Search, which builds query
' parameters from the employee and the two date boxes, fetches one result object from the web API
' into _SearchRecords, and hands it to DisplayData. DisplayData flattens every record into a
' _dtDisplay row with a fixed-width summary text. The grid is bound through the DataView _dvSort,
' and each row keeps its record object in colRecord so LaunchEditForm can pass it on and
' UpdateLine can redraw the row afterwards. Load must run before the first employee is assigned,
' since it builds the status strips, the table columns and the default date range; the first,
' previous, next and last buttons then move through the shared employee pool by assigning
' CurrentEmployee again.
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports System.Math

Public Class frmXPIR00
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Used only by LoadEmpFields, which asks it to fill the two strings appended after the
    ''' employee name in the status strip.
    ''' </summary>
    Private _SSNClass As New SSNClass
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Read by DisplayMode and by the ID getter; the Mode setter stores DisplayMode here whatever
    ''' value is assigned.
    ''' </summary>
    Private _MyMode As TELTANOREnumerations.DATA_FORM_MODE

    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean
    ''' <summary>
    ''' Set True near the end of Load and back to False in FormClosed; while it is True the
    ''' CurrentEmployee setter accepts any employee, not only one with the same SSN.
    ''' </summary>
    Public _IsLoaded As Boolean

    Private _HatchColor As System.Drawing.Color


    Private _CurrentEmployee As Employee.EMP_DATA
    Private _IsLinked As Boolean

    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _ClosedBySpeedLinkTray As Boolean
    Private _CallingNode As LinkNode
    Private _IsSaved As Boolean

    ''' <summary>
    ''' Stays Nothing until Load calls SetUpStatusStrips, so DisplayMode and DisplayStatus test for
    ''' it before writing to any panel.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar

    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean
    Private _ShowInactive As Boolean
    Private _AddingRows As Boolean
    Private _LoadingDefaults As Boolean = False
    Private _GettingData As Boolean = False
    ''' <summary>
    ''' Backing table for the grid; SetupDatatable defines its columns once per form, and
    ''' DisplayData clears and refills its rows on every search.
    ''' </summary>
    Private _dtDisplay As New DataTable("_dtDisplay")
    ''' <summary>
    ''' Sorted view over _dtDisplay that the grid is bound to; DisplayData swaps in a fresh view
    ''' after each fill.
    ''' </summary>
    Private _dvSort As DataView


    ''' <summary>
    ''' Result of the last API query, holding the header list and the four record lists; Search sets
    ''' it to Nothing before each query, so a call that fills nothing leaves an empty grid.
    ''' </summary>
    Private _SearchRecords As TELTANORNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRRecsDTO

    Private _StopSearching_Clicked As Boolean
    ''' <summary>
    ''' Shared by every open instance of this form: Load adds one, FormClosing subtracts one, and
    ''' the public InstanceCount property can read or overwrite it.
    ''' </summary>
    Private Shared _InstanceCount As Integer = 0

    Public Sub New()
        ' Passes Nothing, so the employee actually shown comes from the main form's selection,
        ' which Load assigns.
        Me.New(Nothing)
    End Sub

    Public Sub New(ByVal CurrentEmployee As Employee.EMP_DATA)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Written to the field rather than the property, so Search does not run before the form
        ' has loaded and its dates and table exist.
        _CurrentEmployee = CurrentEmployee

    End Sub

    Public Overloads Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

    Private Sub DataForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Any failure while dismissing the global progress display or raising the window is
        ' ignored, so activation never throws.
        Try
            TELTANORGlobal.CloseProgress()

            Application.DoEvents()
            Me.BringToFront()
        Catch ex As Exception
        End Try


    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' reset the closecancelled
        _CloseCancelled = False
        e.Cancel = False


        ' Paired with the increment in Load. Form and grid layout are saved under the same keys
        ' that Load reads them back from.
        _InstanceCount -= 1
        SaveCustomSettings.SaveFormSettings(Me, "")
        SaveCustomSettings.SaveGridSettings(Me.grdResults, True, False, False, "frmXPIR00DataGrid")

    End Sub

    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        SetUpStatusStrips()
        SetupMenuIcons()
        SetupDatatable()

        ' Both date boxes are cleared, then From becomes the first day of the previous month and
        ' To the current moment; any day in March, for example, gives a From of the first of
        ' February. The first Search below uses these values.
        Me.qdateDateFrom.ClearDate()
        Me.qdateDateTo.ClearDate()
        Me.qdateDateFrom.Value = DateAdd("m", -1, DateSerial(Year(Today), Month(Today), 1))
        Me.qdateDateTo.Value = DateTime.Now
        ' Counted before the employee is assigned, so the count is already raised if the search
        ' that follows fails.
        _InstanceCount += 1
        LoadEmpFields()
        ' Set before the next line so the setter accepts the main form's selected employee even
        ' when its SSN differs from the one given to the constructor. That assignment runs the
        ' first Search and rebuilds the name panel.
        _IsLoaded = True
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee
        SaveCustomSettings.LoadGridSettings(Me.grdResults, True, False, False, "frmXPIR00DataGrid")
        SaveCustomSettings.LoadFormSettings(Me, 1025, 569, "")

    End Sub
    ''' <summary>
    ''' Defines the seven display columns and binds the designer's grid columns to them by name.
    ''' AutoGenerateColumns is off, so a grid column shows data only if its DataPropertyName matches
    ''' a column added here. colRecord is typed Object so it can hold any of the four record kinds.
    ''' Always returns an empty string.
    ''' </summary>
    Private Function SetupDatatable() As String
        With _dtDisplay
            .Columns.Add("colDatePaid", GetType(DateTime))
            .Columns.Add("colPayName")
            .Columns.Add("colWarrant")
            .Columns.Add("colDateProcessed", GetType(DateTime))
            .Columns.Add("colData")
            .Columns.Add("colType")
            .Columns.Add("colRecord", GetType(Object))

        End With
        _dvSort = New DataView(_dtDisplay)
        With grdResults
            .AutoGenerateColumns = False

            ' The colData summary is padded to fixed widths, so a monospaced font keeps the fields
            ' of consecutive rows lined up; each column keeps the grid's current font size.
            .Columns("colData").DefaultCellStyle.Font = New System.Drawing.Font("Courier New", .DefaultCellStyle.Font.Size)
            .Columns("colDatePaid").DefaultCellStyle.Font = New System.Drawing.Font("Courier New", .DefaultCellStyle.Font.Size)
            .Columns("colPayName").DefaultCellStyle.Font = New System.Drawing.Font("Courier New", .DefaultCellStyle.Font.Size)
            .Columns("colWarrant").DefaultCellStyle.Font = New System.Drawing.Font("Courier New", .DefaultCellStyle.Font.Size)
            .Columns("colDateProcessed").DefaultCellStyle.Font = New System.Drawing.Font("Courier New", .DefaultCellStyle.Font.Size)
            .Columns("colType").DefaultCellStyle.Font = New System.Drawing.Font("Courier New", .DefaultCellStyle.Font.Size)

            .Columns("colDatePaid").DataPropertyName = "colDatePaid"
            .Columns("colPayName").DataPropertyName = "colPayName"
            .Columns("colWarrant").DataPropertyName = "colWarrant"
            .Columns("colDateProcessed").DataPropertyName = "colDateProcessed"
            .Columns("colData").DataPropertyName = "colData"
            .Columns("colType").DataPropertyName = "colType"
            .Columns("colRecord").DataPropertyName = "colRecord"
            ' The first binding shows the empty table until DisplayData rebinds a sorted view.
            .DataSource = _dvSort
        End With
        Return ""
    End Function

    Private Sub frmXPIR00_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            ' The caption is rebuilt on every paint, and any error is ignored so painting is never
            ' interrupted.
            CoreRoutines.SetupFormCaption(Me, "Edit BELRERA HRS/Retirement", GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.Activate()
        Me.BringToFront()
    End Sub


    Public Overloads Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal Value As LinkNode)
            _CallingNode = Value
        End Set
    End Property

    Public Overloads Shared Property InstanceCount() As Integer
        Get
            Return _InstanceCount
        End Get
        Set(ByVal Value As Integer)
            _InstanceCount = Value
        End Set
    End Property


    Public Overloads Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal Value As Employee.EMP_DATA)
            ' The new value is taken only if the current employee has no SSN yet, the SSN is
            ' unchanged, or the form has finished loading; otherwise the assignment is silently
            ' dropped. On acceptance Search refreshes the grid, and if it throws the table is
            ' emptied and the message shown before the name panel is rebuilt.
            If _CurrentEmployee.SSN Is Nothing OrElse _CurrentEmployee.SSN = Value.SSN OrElse _IsLoaded Then
                _CurrentEmployee = Value
                _MyID = Value.SSN & Mode.ToString
                Try
                    Search()
                Catch ex As Exception
                    _dtDisplay.Rows.Clear()
                    MessageBox.Show(ex.Message, Me.Text)
                End Try

                Try
                    Me.LoadEmpFields()
                Catch ex As Exception

                End Try
            End If

        End Set
    End Property

    Public Overloads Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
        Get

            Return _MyMode
        End Get
        Set(ByVal Value As TELTANOREnumerations.DATA_FORM_MODE)
            ' The assigned value is replaced before it is stored, so the mode is always
            ' DisplayMode whatever a caller passes; DisplayMode then shows it if the status strips
            ' exist.
            Value = TELTANOREnumerations.DATA_FORM_MODE.DisplayMode
            _MyMode = Value
            DisplayMode()

        End Set
    End Property

    Public Overloads Property ID() As String
        Get
            Try
                ' The getter rebuilds the value from the current SSN and the mode name rather than
                ' returning _MyID; an SSN of 12345 in display mode yields "12345DisplayMode". Any
                ' exception returns Nothing.
                Return CurrentEmployee.SSN & Mode.ToString
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal Value As String)
            _MyID = Value
        End Set
    End Property


    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        CloseForm(sender)

    End Sub

    ''' <summary>
    ''' Each navigation handler serves both its menu item and its toolbar button.
    ''' </summary>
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

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsmOutputGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOutputGrid.Click, tsbOutputGrid.Click
        Me.grdResults.OutputGrid()
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsmPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click
        PrintForm()
    End Sub
    Private Sub tsmSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSearch.Click, tsbSearch.Click
        Search()
    End Sub



    ''' <summary>
    ''' Records the requesting object in _CloseCaller, then closes, which runs FormClosing (settings
    ''' saved, count reduced) and FormClosed (_IsLoaded cleared).
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub

    Public Sub DisplayMode()
        ' Before Load has built the status strips this does nothing, so a Mode assigned earlier is
        ' not shown until Mode is assigned again.
        If Not _SSManager Is Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the whole table from _SearchRecords, one row per record, appending A, B, C and D
    ''' records in that order, then rebinds the grid to a sorted view. With _SearchRecords Nothing
    ''' the rows are still cleared, so the grid ends up empty.
    ''' </summary>
    Public Sub DisplayData()
        _dtDisplay.Rows.Clear()
        Dim dr As DataRow

        If _SearchRecords IsNot Nothing Then
            For Each returndata In _SearchRecords.returnXPIRARecsDTOs
                ' Find returns the first header whose Id and YrNo both equal the record's; its
                ' fields are read directly, so each record is expected to have a matching header.
                Dim hdr = _SearchRecords.returnXPIRHdrRecsDTO.Find(Function(p) p.Id = returndata.Id AndAlso p.YrNo = returndata.YrNo)
                dr = _dtDisplay.NewRow
                dr("colDatePaid") = hdr.DatePaid
                dr("colPayName") = hdr.PayName
                dr("colWarrant") = returndata.WrNo
                ' colDateProcessed stays DBNull when the header has no processed date.
                If hdr.ProcessedDate IsNot Nothing Then
                    dr("colDateProcessed") = hdr.ProcessedDate
                End If
                Dim strDateStart As String = ""
                Dim strDateEnd As String = ""
                ' An empty date becomes eight spaces, the same width as an MM/dd/yy date, so the
                ' text after it stays aligned.
                If isZeroDate(returndata.DatePerStart) Then
                    strDateStart = "        "
                Else
                    strDateStart = CDate(returndata.DatePerStart).ToString("MM/dd/yy")
                End If
                If isZeroDate(returndata.DatePerEnd) Then
                    strDateEnd = "        "
                Else
                    strDateEnd = CDate(returndata.DatePerEnd).ToString("MM/dd/yy")
                End If
                ' The name is padded to 30 characters and the trans code to 2, so a code of "1"
                ' becomes "1 " and the date part starts at the same column on every A row.
                dr("colData") = "Name:" & returndata.Name.PadRight(30, " ") &
                                " Gender:" & returndata.Sex.TrimEnd &
                                " Trans code:" & returndata.TransCode.PadRight(2, " ") &
                                " Date:" & strDateStart & " - " & strDateEnd

                ' The type letter tells LaunchEditForm which dialog to open and UpdateLine which
                ' format to rebuild.
                dr("colType") = "A"
                ' The record object itself is kept so an edit dialog receives the full record, not
                ' just the summary text.
                dr("colRecord") = returndata
                _dtDisplay.Rows.Add(dr)
            Next
            For Each returndata In _SearchRecords.returnXPIRBRecsDTOs
                Dim hdr = _SearchRecords.returnXPIRHdrRecsDTO.Find(Function(p) p.Id = returndata.Id AndAlso p.YrNo = returndata.YrNo)
                dr = _dtDisplay.NewRow
                dr("colDatePaid") = hdr.DatePaid
                dr("colPayName") = hdr.PayName
                dr("colWarrant") = returndata.WrNo
                If hdr.ProcessedDate IsNot Nothing Then
                    dr("colDateProcessed") = hdr.ProcessedDate
                End If

                Dim strDateStart As String = ""
                Dim strDateEnd As String = ""
                If isZeroDate(returndata.DateStart) Then
                    strDateStart = "        "
                Else
                    strDateStart = CDate(returndata.DateStart).ToString("MM/dd/yy")
                End If
                If isZeroDate(returndata.DateEnd) Then
                    strDateEnd = "        "
                Else
                    strDateEnd = CDate(returndata.DateEnd).ToString("MM/dd/yy")
                End If
                ' Numbers are right-aligned in fixed widths: Units of 12.5 becomes "  12.5", and a
                ' RetEarnAmount of 1234.5 formats with N2 as "1,234.50" under comma grouping,
                ' padded to 10 as "  1,234.50".
                dr("colData") = strDateStart & "-" & strDateEnd &
                                    " JC:" & returndata.JobClass.PadRight(6, " ") &
                                    " TC:" & returndata.EarnTransCode.PadRight(2, " ") & "/" & returndata.PayBasis.PadRight(1, " ") & "/" & returndata.RetPlanCode.PadRight(2, " ") & "/" & returndata.EarnType.PadRight(4, " ") &
                                    " U:" & CStr(returndata.Units).PadLeft(6, " ") & " R:" & CDec(returndata.RetEarnAmount).ToString("N2").PadLeft(10, " ") & " P:" & CDec(returndata.PayRate).ToString("N2").PadLeft(10, " ")

                dr("colType") = "B"
                dr("colRecord") = returndata
                _dtDisplay.Rows.Add(dr)
            Next
            For Each returndata In _SearchRecords.returnXPIRCRecsDTOs
                Dim hdr = _SearchRecords.returnXPIRHdrRecsDTO.Find(Function(p) p.Id = returndata.Id AndAlso p.YrNo = returndata.YrNo)
                dr = _dtDisplay.NewRow
                dr("colDatePaid") = hdr.DatePaid
                dr("colPayName") = hdr.PayName
                dr("colWarrant") = returndata.WrNo
                If hdr.ProcessedDate IsNot Nothing Then
                    dr("colDateProcessed") = hdr.ProcessedDate
                End If

                Dim strDateStart As String = ""
                Dim strDateEnd As String = ""
                If isZeroDate(returndata.DateStart) Then
                    strDateStart = "        "
                Else
                    strDateStart = CDate(returndata.DateStart).ToString("MM/dd/yy")
                End If
                If isZeroDate(returndata.DateEnd) Then
                    strDateEnd = "        "
                Else
                    strDateEnd = CDate(returndata.DateEnd).ToString("MM/dd/yy")
                End If
                ' The amount uses the same N2 format padded to 10 characters as the B rows, so
                ' amounts line up within the C rows.
                dr("colData") = "Accrual Code: " & returndata.CurCode.PadRight(4, " ") &
                                    " Amount:" & CDec(returndata.Amount).ToString("N2").PadLeft(10, " ") & " Accrual Dates: " & _
                                    strDateStart & " - " & strDateEnd

                dr("colType") = "C"
                dr("colRecord") = returndata
                _dtDisplay.Rows.Add(dr)
            Next
            For Each returndata In _SearchRecords.returnXPIRDRecsDTOs
                Dim hdr = _SearchRecords.returnXPIRHdrRecsDTO.Find(Function(p) p.Id = returndata.Id AndAlso p.YrNo = returndata.YrNo)
                dr = _dtDisplay.NewRow
                dr("colDatePaid") = hdr.DatePaid
                dr("colPayName") = hdr.PayName
                dr("colWarrant") = returndata.WrNo
                If hdr.ProcessedDate IsNot Nothing Then
                    dr("colDateProcessed") = hdr.ProcessedDate
                End If

                Dim strDateStart As String = ""
                Dim strDateEnd As String = ""
                If isZeroDate(returndata.EffDate) Then
                    ' For D records an empty date shows as "99/99/99" rather than blanks, keeping
                    ' the same eight-character width.
                    strDateStart = "99/99/99"
                Else
                    strDateStart = CDate(returndata.EffDate).ToString("MM/dd/yy")
                End If
                If isZeroDate(returndata.RetEffDate) Then
                    strDateEnd = "99/99/99"
                Else
                    strDateEnd = CDate(returndata.RetEffDate).ToString("MM/dd/yy")
                End If
                ' JobClass is left-padded with zeros to six characters, so 123 becomes "000123"; a
                ' Percentage of 7.5 becomes "   7.5" before the percent sign.
                dr("colData") = "JS:" & returndata.JobStatus.PadRight(1, " ") & "/" & returndata.JobClass.ToString.PadLeft(6, "0") &
                                " ED:" & strDateStart &
                                 " PC:" & returndata.RetPlanCode.PadRight(2, " ") &
                                 " RS:" & returndata.RetStatus.PadRight(1, " ") & "/" & strDateEnd &
                                 " PB:" & returndata.PayBasis.PadRight(1, " ") &
                                   "  " & CStr(returndata.Percentage).PadLeft(6, " ") & "%  PR:" & CDec(returndata.PayRate).ToString("N2").PadLeft(10, " ")

                dr("colType") = "D"
                dr("colRecord") = returndata
                _dtDisplay.Rows.Add(dr)
            Next


            ' A new view is built and the data source set to Nothing before rebinding, so the grid
            ' shows the refilled table ordered by pay date and then pay name rather than in
            ' record-kind order.
            _dvSort = New DataView(_dtDisplay)
            _dvSort.Sort = "colDatePaid asc, colPayName asc"
            grdResults.DataSource = Nothing
            grdResults.DataSource = _dvSort
        End If

    End Sub

    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            ' Finds the label by the key "EmployeePanel" given in SetUpStatusStrips; if it is
            ' absent the error is ignored and the name is not shown.
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try
    End Sub

    Public Sub DisplayStatus(ByVal message As String)
        Try
            ' Logging and the status message are tried separately, so a logging failure never
            ' stops the message, and neither throws to the caller.
            If STATUSLogging = True Then
                modGlobal.AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception

        End Try

        Try
            If _SSManager Is Nothing Then Exit Sub

            _SSManager.setStatusMessage(message)

        Catch ex As Exception
        End Try

    End Sub
    Private Sub ShowFirstEmployee()
        ' Both tool strips are disabled while the pool is searched and the new employee's data
        ' loaded, then re-enabled and the form reactivated.
        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False

        Dim PoolArrayIndexNum As Integer = -1
        Dim NextEDnum As Integer = -1
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then


            Try
                ' IndexOf compares using the Equals of the pool's element type; if the lookup
                ' throws or finds no match the index stays -1 and no employee is loaded.
                PoolArrayIndexNum = Array.IndexOf( _
                            EmployeeLoader.EmployeePoolArray, _
                            Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If PoolArrayIndexNum >= 0 Then 'If the employee is in the EmployeePool -- allow first
                ' At index 0 NextEDnum stays -1, so the current employee is not reloaded and no
                ' search is repeated.
                If PoolArrayIndexNum <> 0 Then _
                    NextEDnum = 0

                If NextEDnum >= 0 Then
                    ' Assigning through the property, not the field, is what runs Search and
                    ' rebuilds the name panel.
                    CurrentEmployee = EDFromEmployeePoolArray(NextEDnum)
                End If
            End If
        End If

        'end of main
        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()

    End Sub

    Private Sub ShowPreviousEmployee()
        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False

        Dim PoolArrayIndexNum As Integer = -1
        Dim NextEDnum As Integer = -1
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then


            Try
                PoolArrayIndexNum = Array.IndexOf( _
                            EmployeeLoader.EmployeePoolArray, _
                            Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            'Get previous Employee
            If PoolArrayIndexNum >= 0 Then 'If the employee is in the EmployeePool -- allow previous
                ' At index 3 this moves to index 2; at index 0 NextEDnum stays -1 and nothing
                ' changes.
                If PoolArrayIndexNum <> 0 Then _
                    NextEDnum = PoolArrayIndexNum - 1

                If NextEDnum >= 0 Then
                    CurrentEmployee = EDFromEmployeePoolArray(NextEDnum)
                End If
            End If
        End If

        'end of main
        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()

    End Sub

    Private Sub ShowLastEmployee()
        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False

        Dim PoolArrayIndexNum As Integer = -1
        Dim NextEDnum As Integer = -1
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then


            Try
                PoolArrayIndexNum = Array.IndexOf( _
                            EmployeeLoader.EmployeePoolArray, _
                            Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            If PoolArrayIndexNum >= 0 Then 'If the employee is in the EmployeePool -- allow last
                ' With a pool of five, any index from 0 to 3 jumps to 4; at index 4 nothing
                ' happens.
                If PoolArrayIndexNum < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                    NextEDnum = EmployeeLoader.EmployeePoolArray.Length - 1



                    If NextEDnum >= 0 Then
                        CurrentEmployee = EDFromEmployeePoolArray(NextEDnum)
                    End If

                End If
            End If
        End If

        'end of main
        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()

    End Sub

    Private Sub ShowNextEmployee()
        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False

        Dim PoolArrayIndexNum As Integer = -1
        Dim NextEDnum As Integer = -1
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then


            Try
                PoolArrayIndexNum = Array.IndexOf( _
                                        EmployeeLoader.EmployeePoolArray, _
                                        Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            'Get next Employee
            If PoolArrayIndexNum >= 0 Then 'If the employee is in the EmployeePool -- allow next
                ' With a pool of five, index 2 moves to 3; at the last index, 4, nothing happens.
                If PoolArrayIndexNum < EmployeeLoader.EmployeePoolArray.Length - 1 Then
                    NextEDnum = PoolArrayIndexNum + 1
                    If NextEDnum >= 0 Then
                        CurrentEmployee = EDFromEmployeePoolArray(NextEDnum)
                    End If

                End If
            End If
        End If

        'end of main
        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True
        Me.Activate()

    End Sub
    Private Sub PrintForm()

        ' Hands this whole form to the shared form printer.
        TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

    Private Sub SetupMenuIcons()

        ' Each SetupMenuAndButton call gives a menu item and its matching toolbar button the same
        ' named icon; the grid output and change items are set one by one.
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        tsmOutputGrid.ToolTipText = "Grid Output [Shift + F11]"
        tsmOutputGrid.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbOutputGrid.ToolTipText = "Grid Output [Shift + F11]"
        tsbOutputGrid.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap


        tsmChange.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap
        tsbChange.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap
        modGlobal.SetupMenuAndButton(tsmSearch, tsbSearch, "icoBINOCULR24", Nothing)
        modGlobal.SetupMenuAndButton(tsmPrint, tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        modGlobal.SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        modGlobal.SetupMenuAndButton(tsmFirst, tsbFirst, "icoSTART24", Nothing)
        modGlobal.SetupMenuAndButton(tsmPrevious, tsbPrevious, "icoPREVIOUS24", Nothing)
        modGlobal.SetupMenuAndButton(tsmNext, tsbNext, "icoNEXT24", Nothing)
        modGlobal.SetupMenuAndButton(tsmLast, tsbLast, "icoLAST24", Nothing)
        modGlobal.SetupMenuAndButton(tsmStopSearching, tsbStopSearching, "icoALARM24", Nothing)

    End Sub

    Private Sub SetUpStatusStrips()
        ' Builds the status strips through the manager, then adds an employee name label and
        ' reorders the upper strip. The name label's key is what DisplayEmployeeName relies on,
        ' and the progress bar is kept in tspProgress.
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Employee, TELTANOREnumerations.DATA_FORM_MODE.ChangeMode)


        Try
            Dim msgPnl As ToolStripItem = _SSManager.MessagePanel
            Dim prgPnl As ToolStripItem = _SSManager.ProgressbarPanel
            Dim dampm As ToolStripItem = _SSManager.DataAccessModePanel

            Dim NmPnl As ToolStripItem

            ' Items.Add with text creates the strip's default item; the TryCast lines below expect
            ' a ToolStripStatusLabel. Any error here is caught before the strip is cleared,
            ' leaving it as the manager arranged it.
            NmPnl = _SSManager.UpperStatusStrip.Items.Add("")

            With NmPnl

                TryCast(NmPnl, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All

                TryCast(NmPnl, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
                .DisplayStyle = ToolStripItemDisplayStyle.Text
                .Name = "EmployeePanel"
                .AutoSize = True
                .Font = New Font("Tahoma", 8.25, FontStyle.Bold)

                .Text = "Employee Name"
            End With

            ' Clearing and re-adding puts the panels in the order name, message, progress bar,
            ' data-access mode.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(NmPnl)
            _SSManager.UpperStatusStrip.Items.Add(msgPnl)
            _SSManager.UpperStatusStrip.Items.Add(prgPnl)
            _SSManager.UpperStatusStrip.Items.Add(dampm)

        Catch ex As Exception

        End Try

        ' Initial mode text; DisplayMode overwrites it whenever Mode is assigned after this point.
        _SSManager.DataAccessModePanel.Text = "Change"


        tspProgress = _SSManager.ProgressbarPanel

        ' The bar starts hidden and in marquee style, so its range, step and value only matter if
        ' the style is changed.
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

        _SSManager.LowerStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(181, Byte), Int32), CType(CType(207, Byte), Int32), CType(CType(248, Byte), Int32))
        _SSManager.UpperStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Int32), CType(CType(181, Byte), Int32), CType(CType(207, Byte), Int32), CType(CType(248, Byte), Int32))


    End Sub

    ''' <summary>
    ''' Builds "LastName, FirstName" from the trimmed parts, followed by a space and the trimmed
    ''' middle initial when the condition on it holds.
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String
        Dim nameString As New Text.StringBuilder
        nameString.Append(Trim(emp.LastName))
        nameString.Append(",")
        nameString.Append(Space(1))
        nameString.Append(Trim(emp.FirstName))
        If Trim(emp.MiddleInitial) Is vbNullString = False Then
            nameString.Append(Space(1))
            nameString.Append(Trim(emp.MiddleInitial))
        End If

        Return nameString.ToString

    End Function
    Private Sub LoadEmpFields()
        ' Both entries are set to empty strings first, so anything GetSSN_ExtRef leaves unset adds
        ' only spaces. The label text is the shared Employee display name, five spaces, then the
        ' two trimmed strings separated by one space.
        Dim StrAry(1) As String
        Dim nameString As New Text.StringBuilder
        nameString.Append(Employee.getDisplayedName(_CurrentEmployee))
        nameString.Append(Space(5))
        StrAry(0) = ""
        StrAry(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, StrAry)
        nameString.Append(Trim(StrAry(0)))
        nameString.Append(Space(1))
        nameString.Append(Trim(StrAry(1)))

        DisplayEmployeeName(nameString.ToString)

    End Sub

    ''' <summary>
    ''' True disables and False enables the options and window menus plus the four navigation items
    ''' on both menu and toolbar.
    ''' </summary>
    Private Sub EnableDisableEmployeeNavigation(ByVal disable As Boolean)
        tsmOptions.Enabled = Not disable
        tsmFirst.Enabled = Not disable
        Me.tsmPrevious.Enabled = Not disable
        Me.tsmNext.Enabled = Not disable
        Me.tsmLast.Enabled = Not disable
        Me.tsbFirst.Enabled = Not disable
        Me.tsbPrevious.Enabled = Not disable
        Me.tsbNext.Enabled = Not disable
        Me.tsbLast.Enabled = Not disable
        tsmWindow.Enabled = Not disable


    End Sub

    ''' <summary>
    ''' Queries the API for the current employee and date range, stores the result in _SearchRecords
    ''' and redraws the grid through DisplayData. Always returns an empty string.
    ''' </summary>
    Private Function Search() As String

        Dim SearchParams = New TELTANORNetRestClients.DTO.HRSPay.Talrabex.GetXPIRARecsDTO
        ' SSN and district are converted with CInt, so a non-numeric value throws here. When the
        ' search is called from the CurrentEmployee setter, the grid is cleared and the error shown.
        SearchParams.Ssn = CInt(_CurrentEmployee.SSN)
        SearchParams.DiNo = CInt(_CurrentEmployee.District)
        ' With no From date both year bounds come from UserYear; otherwise the query runs by pay
        ' date, and a blank To date makes the range the single day given in From.
        If isZeroDate(Me.qdateDateFrom.DateOnScreen) Then
            SearchParams.YrNoFrom = CInt(TELTANORClass.UserYear)
            SearchParams.YrNoTo = CInt(TELTANORClass.UserYear)
        Else
            SearchParams.DatePaidFrom = Me.qdateDateFrom.DateOnScreen
            If isZeroDate(Me.qdateDateTo.DateOnScreen) Then
                SearchParams.DatePaidTo = Me.qdateDateFrom.DateOnScreen
            Else
                SearchParams.DatePaidTo = Me.qdateDateTo.DateOnScreen
            End If
        End If

        Dim strmsg As String = ""
        ' Cleared before the call so that if the query does not fill it, DisplayData receives
        ' Nothing and the grid is emptied rather than showing the previous employee's rows.
        _SearchRecords = Nothing

        Dim apicallB = New TELTANORNetRestClients.WebApiSyncCalls(Of TELTANORNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRRecsDTO)
        ' The synchronous call fills _SearchRecords through its parameter before DisplayData reads
        ' it.
        apicallB.GetRecordFromQuery("/XPIR/GetXPIRRecs", _SearchRecords, strmsg, SearchParams)
        DisplayData()

        Return ""
    End Function
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        ' Converts the pool entry at IDX back to the structure the CurrentEmployee property takes;
        ' IDX must be a valid pool index, which every navigation caller checks before calling.
        Dim tempname As New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)
        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))

    End Function

    Private Sub frmPERSData_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        _IsLoaded = False

    End Sub

    Private Sub tsbStopSearching_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbStopSearching.Click, tsmStopSearching.Click
        ToggleCancelButton(False)
        ' Calls CancelGetRecords on EntryPoint._MTransCtl for the current record retrieval.
        EntryPoint._MTransCtl.CancelGetRecords()

    End Sub

    Private Sub ToggleCancelButton(ByVal OnOff As Boolean)

    End Sub



    Private Sub tsmShowThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowThis.Click
        ' These window-menu handlers pass the current employee, as an Employee object, to
        ' EmployeeLoader, which acts on the data forms of this employee or of all others.
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmShowOthers.Click
        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))

    End Sub

    Private Sub tsmCloseEmpThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCloseEmpThis.Click
        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))

    End Sub

    Private Sub tsmCloseEmpOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmCloseEmpOthers.Click
        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))

    End Sub

    Private Sub tsmMinimizeThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))

    End Sub

    Private Sub tsmMinimizeOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))

    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()

    End Sub

    Private Sub grdResults_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grdResults.CellMouseDoubleClick
        ' RowIndex is -1 on the column header row, so double-clicking a header opens no editor.
        If e.RowIndex >= 0 AndAlso grdResults(e.ColumnIndex, e.RowIndex) IsNot Nothing Then
            LaunchEditForm(e.RowIndex)
        End If


    End Sub

    ''' <summary>
    ''' Opens the edit dialog matching the row's colType, passing the current employee and the
    ''' record object kept in colRecord; a missing or unknown type opens nothing. Each dialog gets
    ''' this form's link node, is put in change mode and is shown modally with this form as owner,
    ''' so the grid's current row cannot change until it closes. Always returns an empty string.
    ''' </summary>
    Private Function LaunchEditForm(ByVal intRowIndex As Integer) As String
        If grdResults("colType", intRowIndex).Value Is Nothing Then
            Return ""
        End If
        Select Case grdResults("colType", intRowIndex).Value.ToString
            Case "A"
                Dim frmEditA As New frmXPIREditA(CurrentEmployee, grdResults("colRecord", intRowIndex).Value)
                frmEditA.MyLinkNode = Me.MyLinkNode
                frmEditA.Mode = TELTANOREnumerations.DATA_FORM_MODE.ChangeMode
                frmEditA.ShowDialog(Me)
            Case "B"
                Dim frmEditB As New frmXPIREditB(CurrentEmployee, grdResults("colRecord", intRowIndex).Value)
                frmEditB.MyLinkNode = Me.MyLinkNode
                frmEditB.Mode = TELTANOREnumerations.DATA_FORM_MODE.ChangeMode
                frmEditB.ShowDialog(Me)
            Case "C"
                Dim frmEditC As New frmXPIREditC(CurrentEmployee, grdResults("colRecord", intRowIndex).Value)
                frmEditC.MyLinkNode = Me.MyLinkNode
                frmEditC.Mode = TELTANOREnumerations.DATA_FORM_MODE.ChangeMode
                frmEditC.ShowDialog(Me)
            Case "D"
                Dim frmEditD As New frmXPIREditD(CurrentEmployee, grdResults("colRecord", intRowIndex).Value)
                frmEditD.MyLinkNode = Me.MyLinkNode
                frmEditD.Mode = TELTANOREnumerations.DATA_FORM_MODE.ChangeMode
                frmEditD.ShowDialog(Me)
        End Select
        Return ""
    End Function
    Private Sub tsmChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmChange.Click, tsbChange.Click
        ' Works on the grid's current row and does nothing when there is none or it carries no
        ' type.
        If grdResults.RowIndex >= 0 AndAlso grdResults("colType", grdResults.RowIndex).Value IsNot Nothing Then
            LaunchEditForm(grdResults.RowIndex)
        End If


    End Sub
    ''' <summary>
    ''' Redraws the summary text of the grid's current row from an edited record, using the same
    ''' per-kind format as DisplayData, and stores the record in colRecord. The kind comes from that
    ''' row's colType, so returnrec must be the matching record type or the conversion below fails.
    ''' The cells write through to the bound _dtDisplay row; pay date and pay name are left
    ''' untouched, so the sort order holds. Always returns True.
    ''' </summary>
    Public Function UpdateLine(ByVal returnrec As Object) As Boolean
        Select Case grdResults("colType", grdResults.RowIndex).Value.ToString
            Case "A"
                Dim returndata As TELTANORNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRARecsDTO = returnrec
                Dim strDateStart As String = ""
                Dim strDateEnd As String = ""
                If isZeroDate(returndata.DatePerStart) Then
                    strDateStart = "        "
                Else
                    strDateStart = CDate(returndata.DatePerStart).ToString("MM/dd/yy")
                End If
                If isZeroDate(returndata.DatePerEnd) Then
                    strDateEnd = "        "
                Else
                    strDateEnd = CDate(returndata.DatePerEnd).ToString("MM/dd/yy")
                End If
                grdResults("colData", grdResults.RowIndex).Value = "Name:" & returndata.Name.PadRight(30, " ") &
                " Gender:" & returndata.Sex.TrimEnd &
                " Trans code:" & returndata.TransCode.PadRight(2, " ") &
                " Date:" & strDateStart & " - " & strDateEnd

                ' Replacing colRecord keeps a later double-click on this row opening the edited
                ' record, not the one first fetched.
                grdResults("colRecord", grdResults.RowIndex).Value = returnrec
            Case "B"
                Dim returndata As TELTANORNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRBRecsDTO = returnrec
                Dim strDateStart As String = ""
                Dim strDateEnd As String = ""
                If isZeroDate(returndata.DateStart) Then
                    strDateStart = "        "
                Else
                    strDateStart = CDate(returndata.DateStart).ToString("MM/dd/yy")
                End If
                If isZeroDate(returndata.DateEnd) Then
                    strDateEnd = "        "
                Else
                    strDateEnd = CDate(returndata.DateEnd).ToString("MM/dd/yy")
                End If
                grdResults("colData", grdResults.RowIndex).Value = strDateStart & "-" & strDateEnd &
                                            " JC:" & returndata.JobClass.PadRight(6, " ") &
                                            " TC:" & returndata.EarnTransCode.PadRight(2, " ") & "/" & returndata.PayBasis.PadRight(1, " ") & "/" & returndata.RetPlanCode.PadRight(2, " ") & "/" & returndata.EarnType.PadRight(4, " ") &
                                            " U:" & CStr(returndata.Units).PadLeft(6, " ") & " R:" & CDec(returndata.RetEarnAmount).ToString("N2").PadLeft(10, " ") & " P:" & CDec(returndata.PayRate).ToString("N2").PadLeft(10, " ")

                grdResults("colRecord", grdResults.RowIndex).Value = returnrec
            Case "C"
                Dim returndata As TELTANORNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRCRecsDTO = returnrec
                Dim strDateStart As String = ""
                Dim strDateEnd As String = ""
                If isZeroDate(returndata.DateStart) Then
                    strDateStart = "        "
                Else
                    strDateStart = CDate(returndata.DateStart).ToString("MM/dd/yy")
                End If
                If isZeroDate(returndata.DateEnd) Then
                    strDateEnd = "        "
                Else
                    strDateEnd = CDate(returndata.DateEnd).ToString("MM/dd/yy")
                End If
                grdResults("colData", grdResults.RowIndex).Value = "Accrual Code: " & returndata.CurCode.PadRight(4, " ") &
                                " Amount:" & CDec(returndata.Amount).ToString("N2").PadLeft(10, " ") & " Accrual Dates: " & _
                                strDateStart & " - " & strDateEnd

                grdResults("colRecord", grdResults.RowIndex).Value = returnrec
            Case "D"
                Dim returndata As TELTANORNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRDRecsDTO = returnrec
                Dim strDateStart As String = ""
                Dim strDateEnd As String = ""
                If isZeroDate(returndata.EffDate) Then
                    strDateStart = "99/99/99"
                Else
                    strDateStart = CDate(returndata.EffDate).ToString("MM/dd/yy")
                End If
                If isZeroDate(returndata.RetEffDate) Then
                    strDateEnd = "99/99/99"
                Else
                    strDateEnd = CDate(returndata.RetEffDate).ToString("MM/dd/yy")
                End If
                ' JobClass goes through CInt before zero padding, so 123 becomes "000123" as on
                ' the D rows built by DisplayData.
                grdResults("colData", grdResults.RowIndex).Value = "JS:" & returndata.JobStatus.PadRight(1, " ") & "/" & CInt(returndata.JobClass).ToString.PadLeft(6, "0") &
                                " ED:" & strDateStart &
                                 " PC:" & returndata.RetPlanCode.PadRight(2, " ") &
                                 " RS:" & returndata.RetStatus.PadRight(1, " ") & "/" & strDateEnd &
                                 " PB:" & returndata.PayBasis.PadRight(1, " ") &
                                   "  " & CStr(returndata.Percentage).PadLeft(6, " ") & "%  PR:" & CDec(returndata.PayRate).ToString("N2").PadLeft(10, " ")

                grdResults("colRecord", grdResults.RowIndex).Value = returnrec
        End Select
        Return True
    End Function

    Private Sub qdateDateFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qdateDateFrom.KeyDown, qdateDateTo.KeyDown
        ' Pressing Enter in either date box reruns Search with the dates now on screen, replacing
        ' the whole grid.
        If e.KeyCode = System.Windows.Forms.Keys.Enter OrElse e.KeyCode = Keys.Return Then
            Search()
        End If
    End Sub
End Class
