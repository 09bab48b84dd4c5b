' Shows, in a read-only grid, every appointment record the server returns for the current
' employee's SSN, one row per record. Form load sets up icons, restores the saved form size,
' builds the status strips, defines the grid columns, then fills a DataTable and binds it through
' a BindingSource. _InitialLoad is raised around LoadData so that the Mode setter skips
' EnableDisableFields while it is set. Closing saves the form and grid layout under the same grid
' key that FormatMainGrid reads back. The menu and toolbar handlers share a wait-cursor guard that
' ignores repeated clicks while one action is still running.
Imports TELTANORSystem.Databases.RETSYS.D_PERS_APPT
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures

Public Class frmPERSAllAppIDs

#Region "Variables"
    ''' <summary>
    ''' Replaced by a fresh table on each LoadData call; the grid is bound to it through a
    ''' BindingSource.
    ''' </summary>
    Private _dtAPPIDs As New DataTable
    Private _Mode As TELTANOREnumerations.DATA_FORM_MODE
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' True only while Form1_Load runs LoadData, so that a Mode change in that window does not call
    ''' EnableDisableFields.
    ''' </summary>
    Private _InitialLoad As Boolean = False
    ''' <summary>
    ''' Its SSN keys the server query; when the SSN is Nothing, LoadData leaves the grid with no
    ''' rows and no binding.
    ''' </summary>
    Private _CurrentEmployee As Employee.EMP_DATA
#End Region
#Region "Properties"
    Public Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _Mode
        End Get
        Set(ByVal Value As TELTANOREnumerations.DATA_FORM_MODE)
            _Mode = Value

            ' When the constructor sets Mode, _SSManager is still Nothing because Form1_Load
            ' creates it later, so this call throws and the exception is swallowed; Load then
            ' makes the same call itself.
            Try
                Me._SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True,
                                                        TELTANOREnumerations.TELTANORStatusStripMode.FULLMODE, Mode)
            Catch ex As Exception
            End Try
            If Not _InitialLoad Then
                EnableDisableFields()
            End If
        End Set
    End Property
#End Region
#Region "Constructors"
    Public Sub New(ByVal mode As TELTANOREnumerations.DATA_FORM_MODE, ByRef CurrEmp As Employee.EMP_DATA)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Mode = mode
        ' Stored after Mode is set, but before Load runs, so LoadData sees it.
        Me._CurrentEmployee = CurrEmp
    End Sub
#End Region

    ''' <summary>
    ''' Any key press clears the status message shown on the form.
    ''' </summary>
    Private Sub frmPERSAllAppIDs_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        modGlobal.SetFormDisplayStatus(Me, "")
    End Sub
    ''' <summary>
    ''' Runs on every mouse movement over the form, clearing the status message the same way.
    ''' </summary>
    Private Sub frmPERSAllAppIDs_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        modGlobal.SetFormDisplayStatus(Me, "")
    End Sub
    ''' <summary>
    ''' Order matters: the status strip manager and the grid columns must exist before LoadData
    ''' binds the table, and the caption is set last.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetupIcons()
        LoadSettings() 'Load saved form settings (width, height etc)
        ' Created here because the constructor's earlier attempt had no manager to call.
        Me._SSManager = New TELTANORStatusStripManager(Me)
        Me._SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True,
                                                        TELTANOREnumerations.TELTANORStatusStripMode.FULLMODE, Me.Mode)
        ' Folder the grid writes its output files to.
        Me.grdMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        ' AutoGenerateColumns is turned off there, so table columns appear only through these
        ' predefined columns with matching DataPropertyName values.
        FormatMainGrid()

        ' Raised only for the first load, then cleared, so the Mode setter behaves normally
        ' afterwards.
        Me._InitialLoad = True
        LoadData()
        Me._InitialLoad = False
        SetupFormCaption()
    End Sub
    Private Sub frmPERSAllAppIDs_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        SaveSettings()
    End Sub
    Private Sub mnuReturnMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuReturnMain.Click, tsbReturnMain.Click
        ' A wait cursor means another action is still running, so this click is dropped.
        If Me.Cursor = Cursors.WaitCursor Then Return
        Try
            Me.Cursor = Cursors.WaitCursor
            Me.Close()
        Catch ex As Exception
        Finally
            ' Runs even when Close throws, so the cursor is never left as the wait cursor.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub mnuGridOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click
        ' Same guard as closing: repeated clicks during an output are ignored.
        If Me.Cursor = Cursors.WaitCursor Then Return
        Try
            Me.Cursor = Cursors.WaitCursor
            grdMain.OutputGrid()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub tsbPrintScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrint.Click, tsbPrintScreen.Click
        ' Same guard for printing.
        If Me.Cursor = Cursors.WaitCursor Then Return
        Try
            Me.Cursor = Cursors.WaitCursor
            TELTANORFormPrinter.PrintForm(Me, True, True)
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#Region "Loads"

    Private Sub LoadData()
        ' With no SSN there is nothing to query; the method returns before building the table or
        ' binding the grid.
        If Me._CurrentEmployee.SSN Is Nothing Then
            Return
        End If

        ' Fetches the appointment records for this SSN through the shared socket proxy.
        Dim APPIDs As GlobalServerCalls.DPERSAPPT() = GlobalServerCalls.GetDPERSAPPT(EntryPoint._MySocketProxy, "", Me._CurrentEmployee.SSN, True)
        Try
            Dim APPIDComparer As New AppIDComparer
            ' Sorting happens before rows are built, so grid order follows AppIDComparer; if the
            ' sort throws, for example on a Nothing array, the array is used in its original
            ' order.
            Array.Sort(APPIDs, APPIDComparer)
        Catch ex As Exception
        End Try
        Try
            ' A new table on each call keeps the columns below from being added twice.
            Me._dtAPPIDs = Nothing
            Me._dtAPPIDs = New DataTable
            With Me._dtAPPIDs
                .Clear()
                Try
                    ' Every column is a String, so the formatted text built below is shown exactly
                    ' as stored.
                    .Columns.Add("District", Type.GetType("System.String"))
                    .Columns.Add("Inactive", Type.GetType("System.String"))
                    .Columns.Add("EffPeriod", Type.GetType("System.String"))
                    .Columns.Add("EffDate", Type.GetType("System.String"))
                    .Columns.Add("LastDate", Type.GetType("System.String"))
                    .Columns.Add("AppID", Type.GetType("System.String"))
                    .Columns.Add("CoverageCode", Type.GetType("System.String"))
                    .Columns.Add("Rate", Type.GetType("System.String"))
                    .Columns.Add("RateType", Type.GetType("System.String"))
                Catch ex As Exception

                End Try
            End With
        Catch ex As Exception
        End Try
        Dim rowsSkipped As Integer = 0
        Try
            If Not IsNothing(APPIDs) Then
                ' A row that raises an exception is skipped and counted; the other rows are still
                ' added and bound.
                For Each rows In APPIDs
                    Try
                    ' Each array element carries its record in Value.
                    Dim APPID As TELTANORSystem.Databases.RETSYS.D_PERS_APPT = rows.Value
                    Dim dtBegin As String = Trim(APPID.RpaEffYyB)
                    Dim dtEnd As String = Trim(APPID.RpaEffYyE)
                    Dim dmBegin As String = Trim(APPID.RpaEffMmB)
                    Dim dmEnd As String = Trim(APPID.RpaEffMmE)
                    ' A non-numeric year or month part becomes two spaces so the period keeps a
                    ' fixed width; for example begin month "03", year "21" and blank end parts
                    ' give "03/21 -   /  ".
                    If Not IsNumeric(dtBegin) Then
                        dtBegin = Space(2)
                    End If
                    If Not IsNumeric(dtEnd) Then
                        dtEnd = Space(2)
                    End If
                    If Not IsNumeric(dmBegin) Then
                        dmBegin = Space(2)
                    End If
                    If Not IsNumeric(dmEnd) Then
                        dmEnd = Space(2)
                    End If
                    Dim newRow As DataRow = Me._dtAPPIDs.NewRow
                    newRow.Item("District") = APPID.RpaDiNo
                    ' The same flag field feeds two columns: index 1 goes to Inactive and index 0
                    ' goes to RateType.
                    newRow.Item("Inactive") = APPID.RpaMiscFlag(1)
                    newRow.Item("EffPeriod") = dmBegin & "/" & dtBegin & " - " & dmEnd & "/" & dtEnd
                    newRow.Item("EffDate") = FormatTELTANORDateString(APPID.RpaApptEffDate, False)
                    newRow.Item("LastDate") = FormatTELTANORDateString(APPID.RpaLastDateOfService, False)
                    ' Keeps at most the first 10 characters and trims them; Mid returns the whole
                    ' string when it is shorter.
                    newRow.Item("AppID") = Mid(APPID.RpaApptId, 1, 10).Trim
                    newRow.Item("CoverageCode") = Mid(APPID.RpaCoverageCode, 1, 5).Trim
                    newRow.Item("Rate") = GetFormattedNumericValue(APPID.RpaRetBase.ToString, 2, 13)
                    newRow.Item("RateType") = APPID.RpaMiscFlag(0)
                    Me._dtAPPIDs.Rows.Add(newRow)
                    APPID = Nothing
                    Catch ex As Exception
                        ' Any failure on this record only skips it; the loop continues with the
                        ' next record.
                        rowsSkipped += 1
                    End Try
                Next
            End If
        Catch ex As Exception
        End Try
        ' One warning after the loop reports the total number of skipped records, not one message
        ' per record.
        If rowsSkipped > 0 Then
            MessageBox.Show(rowsSkipped.ToString & " appointment record(s) could not be displayed.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
        ' Marks every added row as unchanged.
        Me._dtAPPIDs.AcceptChanges()

        Try
            'Create BindingSource object and point at the DataTable object
            Dim BS As New BindingSource
            ' The grid is bound to a BindingSource over the table rather than to the table
            ' directly.
            BS.DataSource = Me._dtAPPIDs
            Me.grdMain.DataSource = BS
            ' Set after binding, which overrides the ReadOnly = False set in FormatMainGrid.
            Me.grdMain.ReadOnly = True
            EnableDisableFields()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Empty; it is called from the Mode setter and at the end of LoadData.
    ''' </summary>
    Private Sub EnableDisableFields()
    End Sub

    Private Sub LoadSettings()
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.LoadFormSettings(Me, 901, 523, "")
    End Sub
    Private Sub SaveSettings()
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.SaveFormSettings(Me, "")
        ' The grid key must match the one LoadGridSettings uses in FormatMainGrid, or the saved
        ' layout is never read back.
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.SaveGridSettings(Me.grdMain, True, True, True, "frmPERSAllAppIDsGrid")
    End Sub
    Private Sub SetupFormCaption()
        Try
            ' Sets the window title from this fixed text and the district string; a failure leaves
            ' the title unchanged.
            CoreRoutines.SetupFormCaption(Me, "All Districts Retirement Master", GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

#Region "Grid Format"
    Private Sub FormatMainGrid()
        With Me.grdMain

            .AutoGenerateColumns = False
            ' The read-only tab behaviour is applied only when no debugger is attached.
            If Not System.Diagnostics.Debugger.IsAttached Then
                .AutoTabInReadOnlyCell = True
            End If
            ' A fixed-width font keeps the space-padded text, such as the effective period,
            ' aligned from row to row.
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            ' Every column follows one pattern: read-only, visible, not sortable, with a
            ' DataPropertyName equal to the DataTable column name it shows.
            .Columns.Add("District", "District") : .Columns("District").HeaderText = "DI" : .Columns("District").Width = 40 : .Columns("District").ReadOnly = True : .Columns("District").Visible = True : .Columns("District").SortMode = DataGridViewColumnSortMode.NotSortable : .Columns("District").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .Columns("District").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft : .Columns("District").DataPropertyName = "District"
            .Columns.Add("Inactive", "Inactive") : .Columns("Inactive").HeaderText = "Inactive" : .Columns("Inactive").Width = 70 : .Columns("Inactive").ReadOnly = True : .Columns("Inactive").Visible = True : .Columns("Inactive").SortMode = DataGridViewColumnSortMode.NotSortable : .Columns("Inactive").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .Columns("Inactive").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft : .Columns("Inactive").DataPropertyName = "Inactive"
            .Columns.Add("EffPeriod", "EffPeriod") : .Columns("EffPeriod").HeaderText = "Effective Period" : .Columns("EffPeriod").Width = 135 : .Columns("EffPeriod").ReadOnly = True : .Columns("EffPeriod").Visible = True : .Columns("EffPeriod").SortMode = DataGridViewColumnSortMode.NotSortable : .Columns("EffPeriod").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .Columns("EffPeriod").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft : .Columns("EffPeriod").DataPropertyName = "EffPeriod"
            .Columns.Add("EffDate", "EffDate") : .Columns("EffDate").HeaderText = "Effective Date" : .Columns("EffDate").Width = 120 : .Columns("EffDate").ReadOnly = True : .Columns("EffDate").Visible = True : .Columns("EffDate").SortMode = DataGridViewColumnSortMode.NotSortable : .Columns("EffDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .Columns("EffDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft : .Columns("EffDate").DataPropertyName = "EffDate"
            .Columns.Add("LastDate", "LastDate") : .Columns("LastDate").HeaderText = "Last Date of Service" : .Columns("LastDate").Width = 120 : .Columns("LastDate").ReadOnly = True : .Columns("LastDate").Visible = True : .Columns("LastDate").SortMode = DataGridViewColumnSortMode.NotSortable : .Columns("LastDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .Columns("LastDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter : .Columns("LastDate").DataPropertyName = "LastDate"
            .Columns.Add("AppID", "AppID") : .Columns("AppID").HeaderText = "Appoinment ID" : .Columns("AppID").Width = 110 : .Columns("AppID").ReadOnly = True : .Columns("AppID").Visible = True : .Columns("AppID").SortMode = DataGridViewColumnSortMode.NotSortable : .Columns("AppID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft : .Columns("AppID").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft : .Columns("AppID").DataPropertyName = "AppID"
            .Columns.Add("CoverageCode", "CoverageCode") : .Columns("CoverageCode").HeaderText = "Coverage Code" : .Columns("CoverageCode").Width = 80 : .Columns("CoverageCode").ReadOnly = True : .Columns("CoverageCode").Visible = True : .Columns("CoverageCode").SortMode = DataGridViewColumnSortMode.NotSortable : .Columns("CoverageCode").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .Columns("CoverageCode").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter : .Columns("CoverageCode").DataPropertyName = "CoverageCode"
            .Columns.Add("Rate", "Rate") : .Columns("Rate").HeaderText = "Rate" : .Columns("Rate").Width = 90 : .Columns("Rate").ReadOnly = True : .Columns("Rate").Visible = True : .Columns("Rate").SortMode = DataGridViewColumnSortMode.NotSortable : .Columns("Rate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight : .Columns("Rate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft : .Columns("Rate").DataPropertyName = "Rate"
            .Columns.Add("RateType", "RateType") : .Columns("RateType").HeaderText = "Rate Type" : .Columns("RateType").Width = 50 : .Columns("RateType").ReadOnly = True : .Columns("RateType").Visible = True : .Columns("RateType").SortMode = DataGridViewColumnSortMode.NotSortable : .Columns("RateType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter : .Columns("RateType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter : .Columns("RateType").DataPropertyName = "RateType"

        End With
        ' Applied after all columns exist, so the saved layout is read back under the key
        ' SaveSettings writes.
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.LoadGridSettings(Me.grdMain, True, True, False, "frmPERSAllAppIDsGrid")
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' The menu items and toolbar buttons share the same icons and shortcut hints, so both paths
    ''' look alike.
    ''' </summary>
    Private Sub SetupIcons()
        Me.mnuReturnMain.ToolTipText = "Close [F12]"
        Me.mnuReturnMain.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        Me.mnuPrint.ToolTipText = "Print this Form [F11]"
        Me.mnuPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.mnuGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        Me.tsbReturnMain.ToolTipText = "Close [F12]"
        Me.tsbReturnMain.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        Me.tsbPrintScreen.ToolTipText = "Print this Form [F11]"
        Me.tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        Me.tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
    End Sub

End Class
