' Shows a read-only grid of retirement appointments for the current employee, and saves its layout
' between sessions. On load, the form sets up icons, restores its saved size and builds the status
' strip. It then defines the grid's fixed columns and fills the grid from a server call. That
' call's results are sorted by appointment ID and flattened into an all-string DataTable that is
' bound to the grid. Menu items and toolbar buttons share handlers for closing, grid output and
' printing. Because column auto-generation is off, the DataPropertyName values in FormatMainGrid
' must match the DataTable column names created in LoadData.
Option Explicit On
Option Strict On

Imports TELTANORSystem.GUI.Forms
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.TELTANORGlobalDeclares

Imports QSSNETControls
Imports TELTANORNetDatabases
Imports TELTANORSystem.GUI.Controls

Public Class frmSTRSQlipboard
    Inherits System.Windows.Forms.Form


#Region "Module Level Variables Only for This Form"

    ''' <summary>
    ''' Holds the rows shown in the grid. LoadData replaces it with a new table on every call, so
    ''' the bound data always comes from the latest fetch.
    ''' </summary>
    Dim _dtAPPIDs As DataTable = New DataTable
    Private _SSManager As TELTANORStatusStripManager
    Private _InitialLoad As Boolean = False
    ''' <summary>
    ''' LoadData reads only the SSN of this value. When SSN is Nothing, no appointments are fetched
    ''' and the grid stays empty.
    ''' </summary>
    Private _CurrentEmployee As Employee.EMP_DATA


#End Region

#Region "Form Functions"
    Private Sub frmSTRSQlipboard_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        'Turns Off the last message
        SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to MouseMove, so the status message clears as soon
    ''' as the pointer moves over the form, not just on a click.
    ''' </summary>
    Private Sub frmSTRSQlipboard_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        'Turns Off the last message once the mouse moves over the screen
        SetFormDisplayStatus(Me, "")
    End Sub


    ''' <summary>
    ''' The order matters here. The grid columns must exist before LoadData binds the table, or the
    ''' DataPropertyName mapping has nothing to attach to. Settings are loaded before the status
    ''' strip so the restored size is in place first.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Setup the Icons
        SetupIcons()

        'Load previous settings from the database
        LoadSettings()

        'Set up the status bar for the form
        _SSManager = New TELTANORStatusStripManager(Me)
        ' The strip is created in View mode, which fits a screen whose grid is made read-only in
        ' LoadData.
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Normal, TELTANOREnumerations.DATA_FORM_MODE.View)

        'Set this so the grid can save to the user's temp folder
        grdMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"

        ' Format the Grids on the Screen
        FormatMainGrid()

        'Set the Initial Load of the Data, then Load the Data
        _InitialLoad = True
        ' _InitialLoad is True only while this first LoadData call runs, and is reset right after
        ' it.
        LoadData()
        _InitialLoad = False

        'Setup the Name and Districts for the Screen
        setupFormCaption()
    End Sub

    Private Sub frmSTRSQlipboard_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' This runs on every close, including the one started by the Close menu item. The size and
        ' grid layout are written back under the same grid key that FormatMainGrid loads them
        ' from.
        SaveSettings()
    End Sub


#End Region

#Region "Menu Clicks"
    Private Sub mnuReturnMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReturnMain.Click, tsbReturnMain.Click
        ' A click that arrives while the wait cursor is showing is ignored. This keeps a second
        ' click from re-entering the handler while the first is still working. The same guard is
        ' used by all three menu handlers.
        If Not (Me.Cursor = Cursors.WaitCursor) Then

            'Change the Cursor to the hourglass
            Try
                Me.Cursor = Cursors.WaitCursor

                'Close this Screen
                Close()

            Catch ex As Exception

            Finally
                ' The cursor is reset in Finally, so a failure never leaves the wait cursor
                ' showing, which would otherwise block every later click through the guard.
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub mnuGridOutput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click
        ' Same wait-cursor guard as the Close handler. Any failure from the grid output is
        ' reported to the user instead of being swallowed.
        If Not (Me.Cursor = Cursors.WaitCursor) Then

            Try
                Me.Cursor = Cursors.WaitCursor

                'Output the Grid
                grdMain.OutputGrid()

            Catch ex As Exception
                MessageBox.Show("The grid could not be output: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintScreen.Click, mnuPrint.Click
        ' The menu item and the toolbar button share this handler. Print errors are shown in a
        ' warning box rather than ending the form.
        If Not (Me.Cursor = Cursors.WaitCursor) Then

            'Print the Form
            Try
                Me.Cursor = Cursors.WaitCursor

                'Print the Screen using the Printer Options Screen
                TELTANORFormPrinter.PrintForm(Me, True, True)

            Catch ex As Exception
                MessageBox.Show("The form could not be printed: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub
#End Region


#Region "Grid Setup"
    Private Sub LoadData()

        ' SSN is the only key passed to the server call. With no SSN, the whole method is skipped
        ' and the grid keeps whatever was bound before.
        If _CurrentEmployee.SSN IsNot Nothing Then

            ' Populate the Clipboard Grid
            ' Get Rows From the SP and Load into datatable

            Dim mySTRSAppts As GlobalServerCalls.DPERSAPPT() = GlobalServerCalls.GetDPERSAPPT(_MySocketProxy, "", _CurrentEmployee.SSN, True)
            Try
                ' Sort Appts by APP ID, becuase the SP doesnt always give the Query Back sorted by Appt ID.
                Dim mycomparer As New AppIDComparer
                ' Any sort failure is swallowed. If the call returned Nothing, Array.Sort throws
                ' on the null array, that exception is caught here, and the IsNothing check below
                ' then skips the loop, leaving an empty grid.
                Array.Sort(mySTRSAppts, mycomparer)
            Catch ex As Exception

            End Try

            Try

                _dtAPPIDs = Nothing
                ' A fresh table is built on each load, so the schema below is added once per table
                ' and never duplicates columns from an earlier call.
                _dtAPPIDs = New System.Data.DataTable()
                With _dtAPPIDs
                    .Clear()


                    Try
                        ' Every column, including Rate and the dates, is typed String. Values are
                        ' stored already formatted for display, and no numeric or date sorting
                        ' happens in the table.
                        .Columns.Add("District", System.Type.GetType("System.String"))
                        .Columns.Add("Inactive", System.Type.GetType("System.String"))
                        .Columns.Add("EffPeriod", System.Type.GetType("System.String"))
                        .Columns.Add("EffDate", System.Type.GetType("System.String"))
                        .Columns.Add("LastDate", System.Type.GetType("System.String"))
                        .Columns.Add("AppID", System.Type.GetType("System.String"))
                        .Columns.Add("CoverageCode", System.Type.GetType("System.String"))
                        .Columns.Add("Rate", System.Type.GetType("System.String"))
                        .Columns.Add("RateType", System.Type.GetType("System.String"))
                    Catch exColumns As Exception

                    End Try

                End With
            Catch ex As Exception

            End Try

            Try

                ' When the fetch yields no array, the table keeps its columns but has no rows. The
                ' grid then shows headers only.
                If Not IsNothing(mySTRSAppts) Then
                    For Each stAppt_D As GlobalServerCalls.DPERSAPPT In mySTRSAppts

                        With stAppt_D.Value


                            ' Each year and month part of the effective period is trimmed first,
                            ' so padded values compare cleanly in the numeric checks below.
                            Dim rpaEffYyB As String = Trim(.RpaEffYyB)

                            Dim rpaEffYyE As String = Trim(.RpaEffYyE)


                            Dim rpaEffMmB As String = Trim(.RpaEffMmB)


                            Dim rpaEffMmE As String = Trim(.RpaEffMmE)

                            ' IsNumeric is False for an empty or blank string, so a missing part
                            ' becomes two spaces. The period text then keeps the same width in the
                            ' fixed-width grid font.
                            If Not IsNumeric(rpaEffYyB) Then
                                rpaEffYyB = Space(2)
                            End If

                            If Not IsNumeric(rpaEffYyE) Then
                                rpaEffYyE = Space(2)
                            End If

                            If Not IsNumeric(rpaEffMmB) Then
                                rpaEffMmB = Space(2)
                            End If

                            If Not IsNumeric(rpaEffMmE) Then
                                rpaEffMmE = Space(2)
                            End If

                            ' Each appointment yields exactly one row. Rows are added in the
                            ' sorted order, which the grid keeps because every column is
                            ' NotSortable.
                            Dim myRow As DataRow = _dtAPPIDs.NewRow
                            myRow("District") = .RpaDiNo

                            ' Inactive comes from the flag at index 1, and RateType from the flag
                            ' at index 0 below.
                            myRow("Inactive") = .RpaMiscFlag(1)
                            ' Example: months "07" and "" with years "19" and "x" give "07/19 -
                            ' /  ". The blank end month and the non-numeric end year each become
                            ' two spaces.
                            myRow("EffPeriod") = (rpaEffMmB) + "/" + rpaEffYyB + " - " + (rpaEffMmE) + "/" + rpaEffYyE
                            myRow("EffDate") = FormatTELTANORDateString(.RpaApptEffDate, False)
                            myRow("LastDate") = FormatTELTANORDateString(.RpaLastDateOfService, False)
                            ' Mid keeps at most the first ten characters and returns a shorter ID
                            ' whole; Trim then drops padding. The coverage code below is handled
                            ' the same way, limited to five characters.
                            myRow("AppID") = (Mid(.RpaApptId, 1, 10)).Trim
                            myRow("CoverageCode") = (Mid(.RpaCoverageCode, 1, 5)).Trim
                            myRow("Rate") = GetFormattedNumericValue(.RpaRetBase.ToString, 2, 13)
                            myRow("RateType") = .RpaMiscFlag(0)
                            _dtAPPIDs.Rows.Add(myRow)
                        End With
                    Next

                End If
            Catch ex As Exception
                ' The loop runs inside one Try. One bad appointment stops the loop there, and rows
                ' added before it stay in the table, which is why the message warns that the list
                ' may be incomplete.
                MessageBox.Show("Some appointments could not be loaded, so the list may be incomplete: " & ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)

            End Try

            ' This marks every loaded row as unchanged, so the bound table starts with no pending
            ' edits.
            _dtAPPIDs.AcceptChanges()

            Try
                ' Create Binding Source for Grid
                Dim bindingSource As BindingSource = New BindingSource
                bindingSource.DataSource = _dtAPPIDs
                ' Binding through a BindingSource maps table columns to the grid columns by
                ' DataPropertyName. Any table column without a matching grid column stays hidden,
                ' since auto-generation is off.
                grdMain.DataSource = bindingSource

                ' Set Read Only
                grdMain.ReadOnly = True

                ' Set State of Enable disable fields
                EnableDisableFields()
            Catch ex As Exception

            End Try

        End If

    End Sub

    Private Sub EnableDisableFields()

    End Sub
#End Region

    Private Sub LoadSettings()
        'Loads any previous screen size and column visibility/sort settings
        LoadFormSettings(Me, 901, 523, "")
    End Sub

    Private Sub SaveSettings()
        'Save the current screen size for use when re-opening
        SaveFormSettings(Me, "")

        'Saves column visibility/sort settings
        SaveGridSettings(grdMain, True, True, True, "frmSTRSQlipboardGrid")
    End Sub

    'Sets the form caption to the program title built and district string
    Private Sub setupFormCaption()
        Try
            ' A failure to build the caption is swallowed, so it cannot stop the rest of the form
            ' load.
            CoreRoutines.SetupFormCaption(Me, "All Districts Retirement Master", GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FormatMainGrid()
        '*************************************************************************************************************
        ' Purpose: This routine sets the column properties
        ' Outputs/Returns or Effects: Column widths and properties are set on the grid object
        ' Dependencies and Other Modules Called: None
        '****************************************************************************************************************
        With grdMain
            ' Only the columns added below are shown. Their DataPropertyName values must match the
            ' names of the DataTable columns in LoadData.
            .AutoGenerateColumns = False

            ' Automatic tabbing through read-only cells is turned on only when no debugger is
            ' attached.
            If Not Debugger.IsAttached Then
                .AutoTabInReadOnlyCell = True
            End If


            ' A fixed-width font keeps the padded effective period and formatted rates lined up
            ' across rows.
            .GridFont = New System.Drawing.Font("Courier New", 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            .HeaderFont = New System.Drawing.Font("Courier New", 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))


            ' Common Properties
            .Editable = True
            ' The grid is editable at this stage, but each column is marked ReadOnly below, and
            ' LoadData sets the whole grid ReadOnly after binding.
            .ReadOnly = False


            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            ' District
            .Columns.Add("District", "District")
            .Columns("District").HeaderText = "DI"
            .Columns("District").Width = 40
            .Columns("District").ReadOnly = True
            .Columns("District").Visible = True
            ' Every column disables sorting, so rows stay in the appointment ID order set in
            ' LoadData.
            .Columns("District").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("District").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("District").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("District").DataPropertyName = "District"

            ' Inactive
            .Columns.Add("Inactive", "Inactive")
            .Columns("Inactive").HeaderText = "Inactive"
            .Columns("Inactive").Width = 70
            .Columns("Inactive").ReadOnly = True
            .Columns("Inactive").Visible = True
            .Columns("Inactive").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Inactive").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Inactive").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Inactive").DataPropertyName = "Inactive"


            ' EffPeriod
            .Columns.Add("EffPeriod", "EffPeriod")
            .Columns("EffPeriod").HeaderText = "Effective Period"
            .Columns("EffPeriod").Width = 135
            .Columns("EffPeriod").ReadOnly = True
            .Columns("EffPeriod").Visible = True
            .Columns("EffPeriod").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EffPeriod").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("EffPeriod").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EffPeriod").DataPropertyName = "EffPeriod"

            ' EffDate
            .Columns.Add("EffDate", "EffDate")
            .Columns("EffDate").HeaderText = "Effective Date"
            .Columns("EffDate").Width = 120
            .Columns("EffDate").ReadOnly = True
            .Columns("EffDate").Visible = True
            .Columns("EffDate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EffDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("EffDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EffDate").DataPropertyName = "EffDate"


            ' LastDate
            .Columns.Add("LastDate", "LastDate")
            .Columns("LastDate").HeaderText = "Last Date of Service"
            .Columns("LastDate").Width = 120
            .Columns("LastDate").ReadOnly = True
            .Columns("LastDate").Visible = True
            .Columns("LastDate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("LastDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("LastDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("LastDate").DataPropertyName = "LastDate"


            ' AppID
            .Columns.Add("AppID", "AppID")
            .Columns("AppID").HeaderText = "Appoinment ID"
            .Columns("AppID").Width = 110
            .Columns("AppID").ReadOnly = True
            .Columns("AppID").Visible = True
            .Columns("AppID").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("AppID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AppID").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AppID").DataPropertyName = "AppID"

            ' CoverageCode
            .Columns.Add("CoverageCode", "CoverageCode")
            .Columns("CoverageCode").HeaderText = "Coverage Code"
            .Columns("CoverageCode").Width = 80
            .Columns("CoverageCode").ReadOnly = True
            .Columns("CoverageCode").Visible = True
            .Columns("CoverageCode").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("CoverageCode").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("CoverageCode").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("CoverageCode").DataPropertyName = "CoverageCode"


            ' Rate
            .Columns.Add("Rate", "Rate")
            .Columns("Rate").HeaderText = "Rate"
            .Columns("Rate").Width = 90
            .Columns("Rate").ReadOnly = True
            .Columns("Rate").Visible = True
            .Columns("Rate").SortMode = DataGridViewColumnSortMode.NotSortable
            ' Rate is right-aligned so the formatted numbers line up on their last digit, while
            ' its header stays left-aligned.
            .Columns("Rate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Rate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Rate").DataPropertyName = "Rate"

            ' RateType
            .Columns.Add("RateType", "RateType")
            .Columns("RateType").HeaderText = "Rate Type"
            .Columns("RateType").Width = 50
            .Columns("RateType").ReadOnly = True
            .Columns("RateType").Visible = True
            .Columns("RateType").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateType").DataPropertyName = "RateType"

        End With
        ' Saved settings are applied only after all nine columns exist, so stored visibility and
        ' order have columns to act on. The key matches the one used by SaveGridSettings.
        LoadGridSettings(grdMain, True, True, False, "frmSTRSQlipboardGrid")
    End Sub

    Private Sub SetupIcons()
        'Add hover overs and icons to the appropriate components
        mnuReturnMain.ToolTipText = "Close [F12]"
        ' Each menu item and its toolbar twin get the same icon key, so both controls for one
        ' action look alike.
        mnuReturnMain.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        mnuPrint.ToolTipText = "Print this Form [F11]"
        mnuPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        mnuGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

        tsbReturnMain.ToolTipText = "Close [F12]"
        tsbReturnMain.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbPrintScreen.ToolTipText = "Print this Form [F11]"
        tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

        ' The form's own icon is taken from the same icon store as the buttons.
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
    End Sub
End Class
