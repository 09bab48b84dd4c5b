' Shows rate history in three tabs: STRS rates, PERS rates, and PERS rates for one group code.
' Each tab has a read-only grid fed from GlobalServerCalls. Load fills the district and group
' dropdowns, builds fixed grid columns, and fetches every district's STRS and PERS rates into held
' data objects. Picking one district then narrows the held rows locally, while picking ALL fetches
' again. The group tab fetches only when a dropdown closes on a group code other than the one
' cached. After each display, Verify is enabled only for a numeric district (and group), and form
' and grid layouts are restored on load and saved on close under fixed keys.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Public Class frmRateHistory
    ''' <summary>
    ''' Returned by Mode and shown in the status strip by DisplayMode; the Mode setter only ever
    ''' stores BROWSE here.
    ''' </summary>
    Private _MyMode As DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _HatchColor As Color
    ''' <summary>
    ''' Holds the object passed to CloseForm, assigned just before Close runs.
    ''' </summary>
    Private _CloseCaller As Object
    ''' <summary>
    ''' Created in SetUpStatusStrips during Load; DisplayMode and DisplayStatus check it for
    ''' Nothing, so calls made before it exists show nothing.
    ''' </summary>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' Refers to the manager's progress-bar panel, set up in SetUpStatusStrips as a hidden marquee
    ''' bar.
    ''' </summary>
    Dim tspProgress As ToolStripProgressBar
    Private Shared _PinkON As Boolean
    ''' <summary>
    ''' Returned by Description, which the Paint handler passes to SetupFormCaption to build the
    ''' title.
    ''' </summary>
    Private _DEFAULTDESC As String = "Rate History"
    ''' <summary>
    ''' Full result of the last STRS fetch for districts 000 through 999. DisplayResolvedSTRSData
    ''' filters from it without calling the server, and Verify passes its table as is, not the
    ''' filtered grid rows.
    ''' </summary>
    Private _holdSTRSRateData As GlobalServerCalls.STRSRatesData
    ''' <summary>
    ''' Full result of the last all-districts PERS fetch; DisplayResolvedPERSData narrows it and
    ''' Verify on the PERS tab passes its table.
    ''' </summary>
    Private _holdPERSRateData As GlobalServerCalls.PERSRatesData
    ''' <summary>
    ''' Rates for the group code named in _CurrentlyLoadedGroup, reused by DisplayPERSGroupData
    ''' while that code stays selected.
    ''' </summary>
    Private _holdPERSGroupRateData As GlobalServerCalls.PERSRatesData
    ''' <summary>
    ''' Group code whose rates _holdPERSGroupRateData holds; empty means nothing is cached, so the
    ''' next non-blank choice always fetches.
    ''' </summary>
    Private _CurrentlyLoadedGroup As String = ""
    ''' <summary>
    ''' Saves window placement and each grid's layout. The grid keys must match those given to
    ''' LoadGridSettings in FormatMainGrid exactly, including the STSR spelling, or the saved layout
    ''' is never read back.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveCustomSettings.SaveFormSettings(Me, "")
        SaveCustomSettings.SaveGridSettings(grdPERS, True, True, True, "frmRateHistoryPERSgrid")
        SaveCustomSettings.SaveGridSettings(grdPERSGroup, True, True, True, "frmRateHistoryPERSGroupgrid")
        SaveCustomSettings.SaveGridSettings(grdSTRS, True, True, True, "frmRateHistorySTSRgrid")
    End Sub
    ''' <summary>
    ''' The order of steps matters. The dropdowns get values first, because the display routines and
    ''' EnableDisableFields read the selected district. Columns are built before data is bound, and
    ''' the resolved views run only after the full fetch they filter. Assigning DataSource and
    ''' SelectedValue can raise SelectedIndexChanged, so the district handlers may already run here.
    ''' The explicit calls at the end rebind both grids after FormatMainGrid.
    ''' </summary>
    Private Sub DataForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        SetupIcons()
        SetUpStatusStrips()
        Try
            ' With a single entry the user's own district is selected; otherwise the list starts
            ' on ALL, which makes the end of Load show every district's STRS rates without a
            ' resolved view.
            cboSTRSDistrict.DataSource = DistrictRecords.DistrictDropdown(TELTANORClass.UserYear, False, False, True, "All Online Rates")
            cboSTRSDistrict.DisplayMember = "Display"
            cboSTRSDistrict.ValueMember = "No"
            ' Example: a one-entry list selects TELTANORClass.UserDiNo, so Load later builds the
            ' resolved view for it; a longer list selects ALL and only the full table is shown.
            If cboSTRSDistrict.Items.Count = 1 Then
                cboSTRSDistrict.SelectedValue = TELTANORClass.UserDiNo
            Else
                cboSTRSDistrict.SelectedValue = "ALL"
            End If

            ' The PERS tab gets its own dropdown filled and preset the same way, so its district
            ' choice is independent of the STRS tab.
            cboPERSDistrict.DataSource = DistrictRecords.DistrictDropdown(TELTANORClass.UserYear, False, False, True, "All Online Rates")
            cboPERSDistrict.DisplayMember = "Display"
            cboPERSDistrict.ValueMember = "No"
            If cboPERSDistrict.Items.Count = 1 Then
                cboPERSDistrict.SelectedValue = TELTANORClass.UserDiNo
            Else
                cboPERSDistrict.SelectedValue = "ALL"
            End If

            ' The group tab's district dropdown is preset like the others. Its choice is read only
            ' when DisplayPERSGroupData runs after a dropdown closes.
            cboPERSGroupDistrict.DataSource = DistrictRecords.DistrictDropdown(TELTANORClass.UserYear, False, False, True, "All Online Rates")
            cboPERSGroupDistrict.DisplayMember = "Display"
            cboPERSGroupDistrict.ValueMember = "No"
            If cboPERSGroupDistrict.Items.Count = 1 Then
                cboPERSGroupDistrict.SelectedValue = TELTANORClass.UserDiNo
            Else
                cboPERSGroupDistrict.SelectedValue = "ALL"
            End If

            'Global Codes
            Dim GroupDT As New DataTable("DistrictDataSet")

            Try
                GroupDT.Clear()
                ' The table uses the same No and Display column names as the district dropdowns,
                ' so cboPERSGroup is bound with the same ValueMember and DisplayMember.
                GroupDT.Columns.Add("No", Type.GetType("System.String"))
                GroupDT.Columns.Add("Display", Type.GetType("System.String"))
                Dim newRow As DataRow = GroupDT.NewRow()
                ' The two-space entry stands for no group chosen; DisplayPERSGroupData trims it to
                ' empty and leaves the group grid blank.
                newRow("No") = "  "
                newRow("Display") = "  "
                GroupDT.Rows.Add(newRow)

                ' Offers group codes 10 through 19. PadLeft(2, "0"c) leaves these two-digit values
                ' unchanged, so Dig = 10 gives both No and Display as "10".
                For Dig As Integer = 10 To 19
                    newRow = GroupDT.NewRow()
                    newRow("No") = Dig.ToString.PadLeft(2, "0"c)
                    newRow("Display") = Dig.ToString.PadLeft(2, "0"c)
                    GroupDT.Rows.Add(newRow)
                Next
            Catch ex As Exception

            End Try

            cboPERSGroup.DataSource = GroupDT
            cboPERSGroup.DisplayMember = "Display"
            cboPERSGroup.ValueMember = "No"
            ' Starting on the blank entry means the group tab shows nothing and fetches nothing
            ' until a dropdown is closed on a real code.
            cboPERSGroup.SelectedValue = "  "

        Catch ex As Exception

        End Try
        ' Restores form placement under the empty key, the same key SaveFormSettings uses when the
        ' form closes.
        SaveCustomSettings.LoadFormSettings(Me, 1200, 700, "")
        ' Only the STRS grid is given a file save location, a temp folder under the user's data
        ' path.
        grdSTRS.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        ' FormatMainGrid clears and rebuilds every column, so it runs before the fetches that bind
        ' data to the grids.
        FormatMainGrid()
        DisplayAllSTRSData()
        ' A specific district needs the resolved view. DisplayAllSTRSData has just filled the held
        ' table that DisplayResolvedSTRSData filters, so this call must follow it.
        If cboSTRSDistrict.SelectedValue IsNot Nothing AndAlso cboSTRSDistrict.SelectedValue.ToString <> "ALL" Then DisplayResolvedSTRSData()
        DisplayAllPERSData()
        ' Same rule for PERS: the resolved view reads _holdPERSRateData, which DisplayAllPERSData
        ' filled on the line before.
        If cboPERSDistrict.SelectedValue IsNot Nothing AndAlso cboPERSDistrict.SelectedValue.ToString <> "ALL" Then DisplayResolvedPERSData()
    End Sub

    ''' <summary>
    ''' Rebuilds the caption on every repaint from Description and the district string; any failure
    ''' is ignored so painting never throws.
    ''' </summary>
    Private Sub frmRateHistory_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            CoreRoutines.SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Brings the form to the front and gives it focus the first time it is shown.
    ''' </summary>
    Private Sub DataForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Builds the status strips through TELTANORStatusStripManager, then rebuilds the upper strip
    ''' with a fixed set of panels, starts the access-mode text as Inspect, and colors both strips
    ''' the same light blue.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.Advanced, DATA_FORM_MODE.EDIT)
        Try
            Dim p1 As ToolStripItem
            Dim p2 As ToolStripItem
            Dim p3 As ToolStripItem
            p1 = _SSManager.MessagePanel
            p2 = _SSManager.ProgressbarPanel
            p3 = _SSManager.DataAccessModePanel

            Dim p4 As ToolStripItem
            Dim p4Status As ToolStripStatusLabel
            p4 = _SSManager.UpperStatusStrip.Items.Add("")
            p4Status = TryCast(p4, ToolStripStatusLabel)
            p4Status.BorderSides = CType(ToolStripStatusLabelBorderSides.Top + ToolStripStatusLabelBorderSides.Left + ToolStripStatusLabelBorderSides.Bottom + ToolStripStatusLabelBorderSides.Right, ToolStripStatusLabelBorderSides)
            p4Status.BorderStyle = Border3DStyle.SunkenInner
            p4.DisplayStyle = ToolStripItemDisplayStyle.Text
            p4.Name = "EmployeePanel"
            p4.AutoSize = True
            p4.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            p4.Text = "Employee Name"

            ' Clearing and re-adding sets the upper strip to the message, progress and access-mode
            ' panels in that order, whatever the manager or the lines above placed there.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(p1)
            _SSManager.UpperStatusStrip.Items.Add(p2)
            _SSManager.UpperStatusStrip.Items.Add(p3)

        Catch ex As Exception

        End Try

        ' This text stays until Mode is assigned; the setter replaces it through DisplayMode.
        _SSManager.DataAccessModePanel.Text = "Inspect"
        tspProgress = _SSManager.ProgressbarPanel
        ' The bar starts hidden. In Marquee style it animates continuously, so Minimum, Maximum,
        ' Step and Value do not change what is drawn.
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

        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(181, 207, 248)

    End Sub
    ''' <summary>
    ''' The getter returns the stored mode. The setter ignores the value it is given, stores BROWSE,
    ''' and refreshes the status-strip text.
    ''' </summary>
    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(value As DATA_FORM_MODE)
            _MyMode = DATA_FORM_MODE.BROWSE
            Me.DisplayMode()
        End Set
    End Property

    ''' <summary>
    ''' Opens frmRateVerify for the visible tab with the held full rate table, the district value
    ''' and, for the group tab, the group code. The wait cursor also acts as a busy flag: while it
    ''' is set, this and the other handlers return at once. Finally restores the default cursor even
    ''' if a Nothing selection or the dialog throws.
    ''' </summary>
    Private Sub mnuVerify_Click(sender As Object, e As EventArgs) Handles mnuVerify.Click, tsbVerify.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The tab names STRS, PERS and PERSGroup must match the TabPage Name values; any other
            ' name matches no case and nothing opens.
            Select Case TabControl1.SelectedTab.Name
                Case "STRS"
                    ' The buttons are enabled only after EnableDisableFields finds a numeric
                    ' district for this tab. The dialog receives the whole held table, including
                    ' other districts' rows.
                    Using vr As New frmRateVerify(frmRateVerify.CallingMode.STRS, _holdSTRSRateData.STRSData, cboSTRSDistrict.SelectedValue.ToString, "")
                        vr.ShowDialog()
                    End Using
                Case "PERS"
                    Using vr As New frmRateVerify(frmRateVerify.CallingMode.PERS, _holdPERSRateData.PERSData, cboPERSDistrict.SelectedValue.ToString, "")
                        vr.ShowDialog()
                    End Using
                Case "PERSGroup"
                    ' Both the group district and the group code are passed; EnableDisableFields
                    ' enables Verify on this tab only when both are numeric.
                    Using vr As New frmRateVerify(frmRateVerify.CallingMode.PERSGroup, _holdPERSGroupRateData.PERSData, cboPERSGroupDistrict.SelectedValue.ToString, cboPERSGroup.SelectedValue.ToString)
                        vr.ShowDialog()
                    End Using
            End Select
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Runs on DropDownClosed of either the group-district or the group dropdown, not on a
    ''' selection change. It fires even when the list closes without a new pick, and the group cache
    ''' in DisplayPERSGroupData keeps such repeats from calling the server.
    ''' </summary>
    Private Sub cboPERSGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPERSGroupDistrict.DropDownClosed, cboPERSGroup.DropDownClosed
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            DisplayPERSGroupData()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Choosing ALL fetches every district from the server again. Choosing one district only
    ''' refilters the rows already held, so it shows data as of the last ALL fetch.
    ''' </summary>
    Private Sub cboSTRSDistrict_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSTRSDistrict.SelectedIndexChanged
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' If SelectedValue is Nothing, for example while the list is being bound, ToString
            ' throws; the exception is swallowed and the grid keeps its previous contents.
            If cboSTRSDistrict.SelectedValue.ToString = "ALL" Then
                DisplayAllSTRSData()
            Else
                DisplayResolvedSTRSData()
            End If

        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the STRS handler for the PERS tab: ALL refetches into _holdPERSRateData, while any
    ''' other value filters the held PERS rows.
    ''' </summary>
    Private Sub cboPERSDistrict_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPERSDistrict.SelectedIndexChanged
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            If cboPERSDistrict.SelectedValue.ToString = "ALL" Then
                DisplayAllPERSData()
            Else
                DisplayResolvedPERSData()
            End If

        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Verify is shared by all three tabs, so switching tabs rechecks it against the newly visible
    ''' tab's dropdowns.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        EnableDisableFields()
    End Sub
    Private Sub tsmClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click, tsbClose.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The clicked menu item or toolbar button is passed as the caller and stored by
            ' CloseForm.
            CloseForm(sender)
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub tsmPrint_Click(sender As Object, e As EventArgs) Handles tsmPrint.Click, tsbPrintForm.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            PrintForm()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid of the visible tab; as with Verify, the case names must match the TabPage
    ''' names.
    ''' </summary>
    Private Sub mnuGridOutput_Click(sender As Object, e As EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            Select Case TabControl1.SelectedTab.Name
                Case "STRS"
                    grdSTRS.OutputGrid()
                Case "PERS"
                    grdPERS.OutputGrid()
                Case "PERSGroup"
                    grdPERSGroup.OutputGrid()
            End Select
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub RearrangeAllScreensToolStripMenuItem_Click(sender As Object, e As EventArgs)
        EmployeeLoader.RearrangeDataForms()
    End Sub
    ''' <summary>
    ''' Records the requesting object in _CloseCaller; Close then raises FormClosing, which saves
    ''' the form and grid settings.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows ModeString for the current mode in the access-mode panel. Before SetUpStatusStrips has
    ''' created the manager, it does nothing.
    ''' </summary>
    Public Sub DisplayMode()
        If _SSManager IsNot Nothing Then _SSManager.DataAccessModePanel.Text = ModeString(Me.Mode)
    End Sub
    ''' <summary>
    ''' Defines fixed, read-only, unsortable columns for the three grids, each bound by
    ''' DataPropertyName to a column of the server tables, and then applies saved layouts. With
    ''' AutoGenerateColumns off, a table column with no matching grid column is not shown at all.
    ''' </summary>
    Private Sub FormatMainGrid()
        With grdPERSGroup
            ' Clearing first means running this again rebuilds the columns instead of adding
            ' duplicates.
            .Columns.Clear()
            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = True
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            ' The grid itself allows editing, but every column below is set ReadOnly, so no cell
            ' accepts input.
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing


            ' Columns.Add(name, header) gives the column the name the following lines index by;
            ' the header text is then replaced with a shorter label.
            .Columns.Add("District", "District")
            .Columns("District").HeaderText = "Dist"
            .Columns("District").Width = 40
            .Columns("District").ReadOnly = True
            .Columns("District").Visible = True
            ' Header clicks never reorder rows; the only order comes from the District,
            ' RateIDCode, RateIDType sort set on the bound DataView.
            .Columns("District").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("District").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("District").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("District").DataPropertyName = "District"


            .Columns.Add("RateIDCode", "RateIDCode")
            .Columns("RateIDCode").HeaderText = "Rate ID Code"
            .Columns("RateIDCode").Width = 40
            .Columns("RateIDCode").ReadOnly = True
            .Columns("RateIDCode").Visible = True
            .Columns("RateIDCode").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateIDCode").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateIDCode").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateIDCode").DataPropertyName = "RateIDCode"

            .Columns.Add("RateIDType", "RateIDType")
            .Columns("RateIDType").HeaderText = "Rate ID Type"
            .Columns("RateIDType").Width = 40
            .Columns("RateIDType").ReadOnly = True
            .Columns("RateIDType").Visible = True
            .Columns("RateIDType").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateIDType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateIDType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateIDType").DataPropertyName = "RateIDType"

            .Columns.Add("Version", "Version")
            .Columns("Version").HeaderText = "Version"
            .Columns("Version").Width = 65
            .Columns("Version").ReadOnly = True
            .Columns("Version").Visible = True
            .Columns("Version").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Version").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Version").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Version").DataPropertyName = "Version"

            ' Only the two PERS grids have a RateGroupCode column; the STRS grid has none.
            .Columns.Add("RateGroupCode", "RateGroupCode")
            .Columns("RateGroupCode").HeaderText = "Rate Group Code"
            .Columns("RateGroupCode").Width = 50
            .Columns("RateGroupCode").ReadOnly = True
            .Columns("RateGroupCode").Visible = True
            .Columns("RateGroupCode").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateGroupCode").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateGroupCode").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateGroupCode").DataPropertyName = "RateGroupCode"

            .Columns.Add("RateBeginDate", "RateBeginDate")
            .Columns("RateBeginDate").HeaderText = "Rate Begin Date"
            .Columns("RateBeginDate").Width = 90
            .Columns("RateBeginDate").ReadOnly = True
            .Columns("RateBeginDate").Visible = True
            .Columns("RateBeginDate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateBeginDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateBeginDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateBeginDate").DataPropertyName = "RateBeginDate"

            .Columns.Add("RateEndDate", "RateEndDate")
            .Columns("RateEndDate").HeaderText = "Rate End Date"
            .Columns("RateEndDate").Width = 90
            .Columns("RateEndDate").ReadOnly = True
            .Columns("RateEndDate").Visible = True
            .Columns("RateEndDate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateEndDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateEndDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateEndDate").DataPropertyName = "RateEndDate"


            ' Columns without the New prefix are labeled Classic and those with it PEPRA. Binding
            ' uses only the DataPropertyName; the header is display text.
            .Columns.Add("EmployeeRate", "EmployeeRate")
            .Columns("EmployeeRate").HeaderText = "Classic Employee Rate"
            .Columns("EmployeeRate").Width = 70
            .Columns("EmployeeRate").ReadOnly = True
            .Columns("EmployeeRate").Visible = True
            .Columns("EmployeeRate").SortMode = DataGridViewColumnSortMode.NotSortable
            ' Rate values are right-aligned, while codes, versions and dates are centered.
            .Columns("EmployeeRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmployeeRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmployeeRate").DataPropertyName = "EmployeeRate"

            .Columns.Add("EmployerRate", "EmployerRate")
            .Columns("EmployerRate").HeaderText = "Classic Employer Rate"
            .Columns("EmployerRate").Width = 70
            .Columns("EmployerRate").ReadOnly = True
            .Columns("EmployerRate").Visible = True
            .Columns("EmployerRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmployerRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmployerRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmployerRate").DataPropertyName = "EmployerRate"

            .Columns.Add("SurvivorBenefitRate", "SurvivorBenefitRate")
            .Columns("SurvivorBenefitRate").HeaderText = "Classic Survivor Benefit Rate"
            .Columns("SurvivorBenefitRate").Width = 70
            .Columns("SurvivorBenefitRate").ReadOnly = True
            .Columns("SurvivorBenefitRate").Visible = True
            .Columns("SurvivorBenefitRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("SurvivorBenefitRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("SurvivorBenefitRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("SurvivorBenefitRate").DataPropertyName = "SurvivorBenefitRate"

            .Columns.Add("NewEmployeeRate", "NewEmployeeRate")
            .Columns("NewEmployeeRate").HeaderText = "PEPRA Employee Rate"
            .Columns("NewEmployeeRate").Width = 70
            .Columns("NewEmployeeRate").ReadOnly = True
            .Columns("NewEmployeeRate").Visible = True
            .Columns("NewEmployeeRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("NewEmployeeRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("NewEmployeeRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("NewEmployeeRate").DataPropertyName = "NewEmployeeRate"

            .Columns.Add("NewEmployerRate", "NewEmployerRate")
            .Columns("NewEmployerRate").HeaderText = "PEPRA Employer Rate"
            .Columns("NewEmployerRate").Width = 70
            .Columns("NewEmployerRate").ReadOnly = True
            .Columns("NewEmployerRate").Visible = True
            .Columns("NewEmployerRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("NewEmployerRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("NewEmployerRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("NewEmployerRate").DataPropertyName = "NewEmployerRate"

            .Columns.Add("NewSurvivorBenefitRate", "NewSurvivorBenefitRate")
            .Columns("NewSurvivorBenefitRate").HeaderText = "PEPRA Survivor Benefit Rate"
            .Columns("NewSurvivorBenefitRate").Width = 70
            .Columns("NewSurvivorBenefitRate").ReadOnly = True
            .Columns("NewSurvivorBenefitRate").Visible = True
            .Columns("NewSurvivorBenefitRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("NewSurvivorBenefitRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("NewSurvivorBenefitRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("NewSurvivorBenefitRate").DataPropertyName = "NewSurvivorBenefitRate"


        End With

        ' This grid gets the same columns as the group grid, so both PERS tabs present the same
        ' table shape.
        With grdPERS

            .Columns.Clear()
            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = True
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing


            .Columns.Add("District", "District")
            .Columns("District").HeaderText = "Dist"
            .Columns("District").Width = 40
            .Columns("District").ReadOnly = True
            .Columns("District").Visible = True
            .Columns("District").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("District").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("District").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("District").DataPropertyName = "District"


            .Columns.Add("RateIDCode", "RateIDCode")
            .Columns("RateIDCode").HeaderText = "Rate ID Code"
            .Columns("RateIDCode").Width = 40
            .Columns("RateIDCode").ReadOnly = True
            .Columns("RateIDCode").Visible = True
            .Columns("RateIDCode").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateIDCode").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateIDCode").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateIDCode").DataPropertyName = "RateIDCode"

            .Columns.Add("RateIDType", "RateIDType")
            .Columns("RateIDType").HeaderText = "Rate ID Type"
            .Columns("RateIDType").Width = 40
            .Columns("RateIDType").ReadOnly = True
            .Columns("RateIDType").Visible = True
            .Columns("RateIDType").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateIDType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateIDType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateIDType").DataPropertyName = "RateIDType"

            .Columns.Add("Version", "Version")
            .Columns("Version").HeaderText = "Version"
            .Columns("Version").Width = 65
            .Columns("Version").ReadOnly = True
            .Columns("Version").Visible = True
            .Columns("Version").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Version").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Version").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Version").DataPropertyName = "Version"


            .Columns.Add("RateGroupCode", "RateGroupCode")
            .Columns("RateGroupCode").HeaderText = "Rate Group Code"
            .Columns("RateGroupCode").Width = 50
            .Columns("RateGroupCode").ReadOnly = True
            .Columns("RateGroupCode").Visible = True
            .Columns("RateGroupCode").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateGroupCode").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateGroupCode").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateGroupCode").DataPropertyName = "RateGroupCode"

            .Columns.Add("RateBeginDate", "RateBeginDate")
            .Columns("RateBeginDate").HeaderText = "Rate Begin Date"
            .Columns("RateBeginDate").Width = 90
            .Columns("RateBeginDate").ReadOnly = True
            .Columns("RateBeginDate").Visible = True
            .Columns("RateBeginDate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateBeginDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateBeginDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateBeginDate").DataPropertyName = "RateBeginDate"

            .Columns.Add("RateEndDate", "RateEndDate")
            .Columns("RateEndDate").HeaderText = "Rate End Date"
            .Columns("RateEndDate").Width = 90
            .Columns("RateEndDate").ReadOnly = True
            .Columns("RateEndDate").Visible = True
            .Columns("RateEndDate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateEndDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateEndDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateEndDate").DataPropertyName = "RateEndDate"

            .Columns.Add("EmployeeRate", "EmployeeRate")
            .Columns("EmployeeRate").HeaderText = "Classic Employee Rate"
            .Columns("EmployeeRate").Width = 70
            .Columns("EmployeeRate").ReadOnly = True
            .Columns("EmployeeRate").Visible = True
            .Columns("EmployeeRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmployeeRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmployeeRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmployeeRate").DataPropertyName = "EmployeeRate"

            .Columns.Add("EmployerRate", "EmployerRate")
            .Columns("EmployerRate").HeaderText = "Classic Employer Rate"
            .Columns("EmployerRate").Width = 70
            .Columns("EmployerRate").ReadOnly = True
            .Columns("EmployerRate").Visible = True
            .Columns("EmployerRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmployerRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmployerRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmployerRate").DataPropertyName = "EmployerRate"

            .Columns.Add("SurvivorBenefitRate", "SurvivorBenefitRate")
            .Columns("SurvivorBenefitRate").HeaderText = "Classic Survivor Benefit Rate"
            .Columns("SurvivorBenefitRate").Width = 70
            .Columns("SurvivorBenefitRate").ReadOnly = True
            .Columns("SurvivorBenefitRate").Visible = True
            .Columns("SurvivorBenefitRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("SurvivorBenefitRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("SurvivorBenefitRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("SurvivorBenefitRate").DataPropertyName = "SurvivorBenefitRate"

            .Columns.Add("NewEmployeeRate", "NewEmployeeRate")
            .Columns("NewEmployeeRate").HeaderText = "PEPRA Employee Rate"
            .Columns("NewEmployeeRate").Width = 70
            .Columns("NewEmployeeRate").ReadOnly = True
            .Columns("NewEmployeeRate").Visible = True
            .Columns("NewEmployeeRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("NewEmployeeRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("NewEmployeeRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("NewEmployeeRate").DataPropertyName = "NewEmployeeRate"

            .Columns.Add("NewEmployerRate", "NewEmployerRate")
            .Columns("NewEmployerRate").HeaderText = "PEPRA Employer Rate"
            .Columns("NewEmployerRate").Width = 70
            .Columns("NewEmployerRate").ReadOnly = True
            .Columns("NewEmployerRate").Visible = True
            .Columns("NewEmployerRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("NewEmployerRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("NewEmployerRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("NewEmployerRate").DataPropertyName = "NewEmployerRate"

            .Columns.Add("NewSurvivorBenefitRate", "NewSurvivorBenefitRate")
            .Columns("NewSurvivorBenefitRate").HeaderText = "PEPRA Survivor Benefit Rate"
            .Columns("NewSurvivorBenefitRate").Width = 70
            .Columns("NewSurvivorBenefitRate").ReadOnly = True
            .Columns("NewSurvivorBenefitRate").Visible = True
            .Columns("NewSurvivorBenefitRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("NewSurvivorBenefitRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("NewSurvivorBenefitRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("NewSurvivorBenefitRate").DataPropertyName = "NewSurvivorBenefitRate"


        End With

        ' The STRS columns differ from the PERS ones. There is no RateGroupCode, the employer rate
        ' is split into normal, reduced-workload and EO columns, and DBS columns are added. Their
        ' property names use the uppercase NEW prefix as written here.
        With grdSTRS

            .Columns.Clear()
            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = True
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing


            .Columns.Add("District", "District")
            .Columns("District").HeaderText = "Dist"
            .Columns("District").Width = 40
            .Columns("District").ReadOnly = True
            .Columns("District").Visible = True
            .Columns("District").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("District").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("District").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("District").DataPropertyName = "District"


            .Columns.Add("RateIDCode", "RateIDCode")
            .Columns("RateIDCode").HeaderText = "Rate ID Code"
            .Columns("RateIDCode").Width = 40
            .Columns("RateIDCode").ReadOnly = True
            .Columns("RateIDCode").Visible = True
            .Columns("RateIDCode").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateIDCode").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateIDCode").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateIDCode").DataPropertyName = "RateIDCode"

            .Columns.Add("RateIDType", "RateIDType")
            .Columns("RateIDType").HeaderText = "Rate ID Type"
            .Columns("RateIDType").Width = 40
            .Columns("RateIDType").ReadOnly = True
            .Columns("RateIDType").Visible = True
            .Columns("RateIDType").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateIDType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateIDType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateIDType").DataPropertyName = "RateIDType"

            .Columns.Add("Version", "Version")
            .Columns("Version").HeaderText = "Version"
            .Columns("Version").Width = 65
            .Columns("Version").ReadOnly = True
            .Columns("Version").Visible = True
            .Columns("Version").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Version").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Version").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Version").DataPropertyName = "Version"

            .Columns.Add("RateBeginDate", "RateBeginDate")
            .Columns("RateBeginDate").HeaderText = "Rate Begin Date"
            .Columns("RateBeginDate").Width = 90
            .Columns("RateBeginDate").ReadOnly = True
            .Columns("RateBeginDate").Visible = True
            .Columns("RateBeginDate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateBeginDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateBeginDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateBeginDate").DataPropertyName = "RateBeginDate"

            .Columns.Add("RateEndDate", "RateEndDate")
            .Columns("RateEndDate").HeaderText = "Rate End Date"
            .Columns("RateEndDate").Width = 90
            .Columns("RateEndDate").ReadOnly = True
            .Columns("RateEndDate").Visible = True
            .Columns("RateEndDate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RateEndDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RateEndDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateEndDate").DataPropertyName = "RateEndDate"

            .Columns.Add("EmployeeRate", "EmployeeRate")
            .Columns("EmployeeRate").HeaderText = "Classic Employee Rate"
            .Columns("EmployeeRate").Width = 70
            .Columns("EmployeeRate").ReadOnly = True
            .Columns("EmployeeRate").Visible = True
            .Columns("EmployeeRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmployeeRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmployeeRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmployeeRate").DataPropertyName = "EmployeeRate"

            .Columns.Add("EmployerNormalRate", "EmployerNormalRate")
            .Columns("EmployerNormalRate").HeaderText = "Classic Employer Normal Rate"
            .Columns("EmployerNormalRate").Width = 70
            .Columns("EmployerNormalRate").ReadOnly = True
            .Columns("EmployerNormalRate").Visible = True
            .Columns("EmployerNormalRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmployerNormalRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmployerNormalRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmployerNormalRate").DataPropertyName = "EmployerNormalRate"


            .Columns.Add("EmployerReducedWorkloadRate", "EmployerReducedWorkloadRate")
            .Columns("EmployerReducedWorkloadRate").HeaderText = "Classic Employer Reduced Workload Rate"
            .Columns("EmployerReducedWorkloadRate").Width = 70
            .Columns("EmployerReducedWorkloadRate").ReadOnly = True
            .Columns("EmployerReducedWorkloadRate").Visible = True
            .Columns("EmployerReducedWorkloadRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmployerReducedWorkloadRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmployerReducedWorkloadRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmployerReducedWorkloadRate").DataPropertyName = "EmployerReducedWorkloadRate"

            .Columns.Add("EmployerEORate", "EmployerEORate")
            .Columns("EmployerEORate").HeaderText = "Classic Employer EO Rate"
            .Columns("EmployerEORate").Width = 70
            .Columns("EmployerEORate").ReadOnly = True
            .Columns("EmployerEORate").Visible = True
            .Columns("EmployerEORate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmployerEORate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmployerEORate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmployerEORate").DataPropertyName = "EmployerEORate"


            .Columns.Add("NEWEmployeeRate", "NEWEmployeeRate")
            .Columns("NEWEmployeeRate").HeaderText = "PEPRA Employee Rate"
            .Columns("NEWEmployeeRate").Width = 70
            .Columns("NEWEmployeeRate").ReadOnly = True
            .Columns("NEWEmployeeRate").Visible = True
            .Columns("NEWEmployeeRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("NEWEmployeeRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("NEWEmployeeRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("NEWEmployeeRate").DataPropertyName = "NEWEmployeeRate"

            .Columns.Add("NEWEmployerNormalRate", "NEWEmployerNormalRate")
            .Columns("NEWEmployerNormalRate").HeaderText = "PEPRA Employer Normal Rate"
            .Columns("NEWEmployerNormalRate").Width = 70
            .Columns("NEWEmployerNormalRate").ReadOnly = True
            .Columns("NEWEmployerNormalRate").Visible = True
            .Columns("NEWEmployerNormalRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("NEWEmployerNormalRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("NEWEmployerNormalRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("NEWEmployerNormalRate").DataPropertyName = "NEWEmployerNormalRate"


            .Columns.Add("NEWEmployerReducedWorkloadRate", "NEWEmployerReducedWorkloadRate")
            .Columns("NEWEmployerReducedWorkloadRate").HeaderText = "PEPRA Employer Reduced Workload Rate"
            .Columns("NEWEmployerReducedWorkloadRate").Width = 70
            .Columns("NEWEmployerReducedWorkloadRate").ReadOnly = True
            .Columns("NEWEmployerReducedWorkloadRate").Visible = True
            .Columns("NEWEmployerReducedWorkloadRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("NEWEmployerReducedWorkloadRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("NEWEmployerReducedWorkloadRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("NEWEmployerReducedWorkloadRate").DataPropertyName = "NEWEmployerReducedWorkloadRate"


            .Columns.Add("NEWEmployerEORate", "NEWEmployerEORate")
            .Columns("NEWEmployerEORate").HeaderText = "PEPRA Employer EO Rate"
            .Columns("NEWEmployerEORate").Width = 70
            .Columns("NEWEmployerEORate").ReadOnly = True
            .Columns("NEWEmployerEORate").Visible = True
            .Columns("NEWEmployerEORate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("NEWEmployerEORate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("NEWEmployerEORate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("NEWEmployerEORate").DataPropertyName = "NEWEmployerEORate"

            .Columns.Add("EmployeeDBSRate", "EmployeeDBSRate")
            .Columns("EmployeeDBSRate").HeaderText = "Classic Employee DBS Rate"
            .Columns("EmployeeDBSRate").Width = 70
            .Columns("EmployeeDBSRate").ReadOnly = True
            .Columns("EmployeeDBSRate").Visible = True
            .Columns("EmployeeDBSRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmployeeDBSRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmployeeDBSRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmployeeDBSRate").DataPropertyName = "EmployeeDBSRate"

            .Columns.Add("NEWEmployeeDBSRate", "NEWEmployeeDBSRate")
            .Columns("NEWEmployeeDBSRate").HeaderText = "PEPRA Employee DBS Rate"
            .Columns("NEWEmployeeDBSRate").Width = 70
            .Columns("NEWEmployeeDBSRate").ReadOnly = True
            .Columns("NEWEmployeeDBSRate").Visible = True
            .Columns("NEWEmployeeDBSRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("NEWEmployeeDBSRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("NEWEmployeeDBSRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("NEWEmployeeDBSRate").DataPropertyName = "NEWEmployeeDBSRate"

            .Columns.Add("EmployerDBSRate", "EmployerDBSRate")
            .Columns("EmployerDBSRate").HeaderText = "Classic Employer DBS Rate"
            .Columns("EmployerDBSRate").Width = 70
            .Columns("EmployerDBSRate").ReadOnly = True
            .Columns("EmployerDBSRate").Visible = True
            .Columns("EmployerDBSRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmployerDBSRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmployerDBSRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmployerDBSRate").DataPropertyName = "EmployerDBSRate"

            .Columns.Add("NEWEmployerDBSRate", "NEWEmployerDBSRate")
            .Columns("NEWEmployerDBSRate").HeaderText = "PEPRA Employer DBS Rate"
            .Columns("NEWEmployerDBSRate").Width = 70
            .Columns("NEWEmployerDBSRate").ReadOnly = True
            .Columns("NEWEmployerDBSRate").Visible = True
            .Columns("NEWEmployerDBSRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("NEWEmployerDBSRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("NEWEmployerDBSRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("NEWEmployerDBSRate").DataPropertyName = "NEWEmployerDBSRate"

        End With

        ' Saved layouts are applied only after all columns exist, so saved order and widths take
        ' the place of the values set above. The keys match those used in FormClosing.
        SaveCustomSettings.LoadGridSettings(grdPERS, True, True, False, "frmRateHistoryPERSgrid")
        SaveCustomSettings.LoadGridSettings(grdPERSGroup, True, True, False, "frmRateHistoryPERSGroupgrid")
        SaveCustomSettings.LoadGridSettings(grdSTRS, True, True, False, "frmRateHistorySTSRgrid")

    End Sub


    ''' <summary>
    ''' Fetches STRS rates for districts 000 through 999 into a fresh _holdSTRSRateData and binds
    ''' its DefaultView. The grid is unbound first, so a False result or an exception leaves it
    ''' empty rather than showing old rows. The held object is replaced before the request either
    ''' way.
    ''' </summary>
    Public Sub DisplayAllSTRSData()
        Dim dvSTRS As DataView
        Dim datasource As BindingSource = Nothing
        Try
            grdSTRS.DataSource = Nothing
            _holdSTRSRateData = New GlobalServerCalls.STRSRatesData
            With _holdSTRSRateData
                .FromDistrict = "000"
                .ToDistrict = "999"
            End With
            Dim GetSTRSRatesRequest As Boolean = GlobalServerCalls.GetSTRSRates(_holdSTRSRateData)
            ' Only a True return binds data; on False nothing is reported here and the grid stays
            ' empty.
            If (GetSTRSRatesRequest = True) Then
                dvSTRS = _holdSTRSRateData.STRSData.DefaultView
                ' Rows are ordered by District, then RateIDCode, then RateIDType, all ascending,
                ' so district 000 base rows come first.
                dvSTRS.Sort = "District, RateIDCode, RateIDType ASC"
                'bind the table to the grid
                datasource = New BindingSource
                datasource = New BindingSource
                datasource.DataSource = dvSTRS
                ' Each display binds a new BindingSource, so the grid drops its link to whatever
                ' view it showed before.
                grdSTRS.DataSource = datasource
            End If

        Catch ex As Exception

        End Try
        ' Runs even after a failure, so Verify always follows the current dropdown state.
        EnableDisableFields()
    End Sub
    ''' <summary>
    ''' Builds the effective STRS rate list for one district from the held full table, with no
    ''' server call. Base rows of district 000 are kept unless the district has its own row with the
    ''' same trimmed RateIDCode and RateIDType, which then takes the base row's place. Needs
    ''' DisplayAllSTRSData to have filled _holdSTRSRateData first; otherwise the exception is
    ''' swallowed and the grid keeps what it showed.
    ''' </summary>
    Public Sub DisplayResolvedSTRSData()
        Dim dvSTRS As DataView
        Dim dt As DataTable
        Dim dvConst As String
        Dim datasource As BindingSource = Nothing

        Try
            ' The selected value is zero-padded to three characters to compare with codes such as
            ' 000; for example "5" becomes "005", and values of three or more characters are
            ' unchanged.
            Dim currentselecteditem = cboSTRSDistrict.SelectedValue.ToString.PadLeft(3, "0"c)
            ' Clone copies only the schema, so dt starts empty and the held table itself is never
            ' changed by this filtering.
            dt = _holdSTRSRateData.STRSData.Clone
            For Each rowview As DataRow In _holdSTRSRateData.STRSData.Rows
                ' Rows from every other district are skipped; only base rows and the selected
                ' district's rows are candidates.
                If (rowview.Item("District").ToString = "000" OrElse rowview.Item("District").ToString = currentselecteditem) Then
                    Dim importRate As Boolean
                    importRate = True
                    'Delete the ones with all Resolved Rates
                    If rowview.Item("District").ToString <> "000" AndAlso rowview.Item("RateIDCode").ToString <> "0000" AndAlso rowview.Item("RateIDType").ToString.Trim <> "" Then
                        importRate = False
                    End If
                    ' Net effect: all 000 rows are imported, but of the district's own rows only
                    ' those with RateIDCode exactly "0000" or a blank RateIDType. Example:
                    ' 005/1234/A is dropped, while 005/0000/A and 005/1234 with a blank type are
                    ' kept.
                    If importRate = True Then dt.ImportRow(rowview)
                End If
            Next rowview
            'check for the parents that have the childern
            Try
                ' The filter quotes the padded district, for example District= '005', so dvRates
                ' lists only the district rows just imported.
                dvConst = "District= '" + currentselecteditem.ToString + "'"
                Dim dvRates As New DataView(dt, dvConst, "District", DataViewRowState.CurrentRows)
                ' For each district row, the first 000 row with the same code and type is deleted,
                ' so the district rate takes the base rate's place. Example: with 000/0000/B and
                ' 005/0000/B imported, the 000 row goes and 005/0000/B remains. Only 000 rows are
                ' deleted, so dvRates keeps its rows while it is being enumerated.
                For Each drv As System.Data.DataRowView In dvRates
                    ' Both rows' codes are compared trimmed, so padding does not keep a base row.
                    Dim parent As String = drv.Item("RateIDCode").ToString.Trim
                    Dim parenttype As String = drv.Item("RateIDType").ToString.Trim
                    For Each datarow1 As System.Data.DataRow In dt.Rows
                        Try
                            ' A row marked Deleted stays in dt.Rows until AcceptChanges, and
                            ' reading its Current version throws, so such rows are skipped here.
                            If datarow1.RowState <> DataRowState.Deleted Then
                                Dim test = datarow1("District", DataRowVersion.Current).ToString
                                If datarow1("District", DataRowVersion.Current).ToString = "000" AndAlso datarow1("RateIDCode", DataRowVersion.Current).ToString.Trim = parent AndAlso datarow1("RateIDType", DataRowVersion.Current).ToString.Trim = parenttype Then
                                    datarow1.Delete()
                                    ' Leaving the loop at the first match removes at most one base
                                    ' row per district row, and the enumeration of dt.Rows does
                                    ' not go on after the row change.
                                    Exit For
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                Next
            Catch ex As Exception
            End Try

            ' AcceptChanges drops the rows marked Deleted, so the view bound below holds only base
            ' rows that were not replaced plus the district's own rows.
            dt.AcceptChanges()

            dvSTRS = dt.DefaultView
            ' This sorts dt's own view, leaving the held table's DefaultView order as
            ' DisplayAllSTRSData set it.
            dvSTRS.Sort = "District, RateIDCode, RateIDType ASC"
            'bind the table to the grid
            datasource = New BindingSource
            datasource = New BindingSource
            datasource.DataSource = dvSTRS
            grdSTRS.DataSource = datasource
        Catch ex As Exception

        End Try
        EnableDisableFields()
    End Sub
    ''' <summary>
    ''' PERS counterpart of DisplayAllSTRSData. Empty FromGroupCode and ToGroupCode are sent here,
    ''' whereas the group tab sends its selected code for both.
    ''' </summary>
    Public Sub DisplayAllPERSData()
        Dim dvPERS As DataView
        Dim datasource As BindingSource = Nothing
        Try
            grdPERS.DataSource = Nothing
            _holdPERSRateData = New GlobalServerCalls.PERSRatesData
            With _holdPERSRateData
                .FromDistrict = "000"
                .ToDistrict = "999"
                .FromGroupCode = ""
                .ToGroupCode = ""
            End With
            ' _holdPERSRateData was replaced before this call, so any later
            ' DisplayResolvedPERSData reads the result of this latest attempt, successful or not.
            Dim GetPERSRatesRequest As Boolean = GlobalServerCalls.GetPERSRates(_holdPERSRateData)
            If (GetPERSRatesRequest = True) Then
                dvPERS = _holdPERSRateData.PERSData.DefaultView
                dvPERS.Sort = "District, RateIDCode, RateIDType ASC"
                'bind the table to the grid
                datasource = New BindingSource
                datasource = New BindingSource
                datasource.DataSource = dvPERS
                ' The all-districts PERS view is bound directly, with no per-district replacement
                ' of base rows.
                grdPERS.DataSource = datasource
            End If

        Catch ex As Exception

        End Try
        EnableDisableFields()
    End Sub


    ''' <summary>
    ''' Applies the STRS replacement rule to the held PERS table for the selected district. Only
    ''' DisplayAllPERSData refreshes _holdPERSRateData; this routine only narrows it, so a district
    ''' change never calls the server.
    ''' </summary>
    Public Sub DisplayResolvedPERSData()
        Dim dvPERS As DataView
        Dim dt As DataTable
        Dim dvConst As String
        Dim datasource As BindingSource = Nothing

        Try
            ' Padding matches the three-character district codes; a value like "12" becomes "012"
            ' before comparison.
            Dim currentselecteditem = cboPERSDistrict.SelectedValue.ToString.PadLeft(3, "0"c)
            ' dt receives imported copies only, so deletions below never touch _holdPERSRateData,
            ' which Verify still passes in full.
            dt = _holdPERSRateData.PERSData.Clone
            For Each rowview As DataRow In _holdPERSRateData.PERSData.Rows
                If (rowview.Item("District").ToString = "000" OrElse rowview.Item("District").ToString = currentselecteditem) Then
                    Dim importRate As Boolean
                    importRate = True
                    'Delete the ones with all Resolved Rates
                    If rowview.Item("District").ToString <> "000" AndAlso rowview.Item("RateIDCode").ToString <> "0000" AndAlso rowview.Item("RateIDType").ToString.Trim <> "" Then
                        importRate = False
                    End If
                    ' ImportRow copies the row with its values into dt; rows of other districts
                    ' and the district's non-"0000" typed rows never reach it.
                    If importRate = True Then dt.ImportRow(rowview)
                End If
            Next rowview
            'check for the parents that have the childern
            Try
                dvConst = "District= '" + currentselecteditem.ToString + "'"
                Dim dvRates As New DataView(dt, dvConst, "District", DataViewRowState.CurrentRows)
                ' Each remaining district row removes its matching 000 row, with codes and types
                ' compared after trimming.
                For Each drv As System.Data.DataRowView In dvRates
                    Dim parent As String = drv.Item("RateIDCode").ToString.Trim
                    Dim parenttype As String = drv.Item("RateIDType").ToString.Trim
                    For Each datarow1 As System.Data.DataRow In dt.Rows
                        Try
                            ' Skipping deleted rows matters here as in the STRS routine, because
                            ' their Current values cannot be read.
                            If datarow1.RowState <> DataRowState.Deleted Then
                                Dim test = datarow1("District", DataRowVersion.Current).ToString
                                If datarow1("District", DataRowVersion.Current).ToString = "000" AndAlso datarow1("RateIDCode", DataRowVersion.Current).ToString.Trim = parent AndAlso datarow1("RateIDType", DataRowVersion.Current).ToString.Trim = parenttype Then
                                    datarow1.Delete()
                                    Exit For
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                Next
            Catch ex As Exception
            End Try

            ' Rows deleted above are removed for good here, before dt's view is sorted and bound.
            dt.AcceptChanges()

            dvPERS = dt.DefaultView
            dvPERS.Sort = "District, RateIDCode, RateIDType ASC"
            'bind the table to the grid
            datasource = New BindingSource
            datasource = New BindingSource
            datasource.DataSource = dvPERS
            grdPERS.DataSource = datasource
        Catch ex As Exception

        End Try
        EnableDisableFields()
    End Sub


    ''' <summary>
    ''' Shows rates for the chosen group code. It fetches districts 000 through 999 for that code
    ''' only when the code differs from the cached one, then either binds them all for ALL or
    ''' resolves them for one district with the same replacement rule as the other tabs.
    ''' </summary>
    Public Sub DisplayPERSGroupData()
        Dim dvPERS As DataView
        Dim dt As DataTable
        Dim dvConst As String
        Dim datasource As BindingSource = Nothing

        ' Unbinding first means the blank-group exit below leaves an empty grid. That exit also
        ' skips EnableDisableFields, so Verify keeps whatever state it had.
        grdPERSGroup.DataSource = Nothing

        'Dig Checking
        If cboPERSGroup.SelectedValue.ToString.Trim = "" Then Exit Sub
        Try
            ' Example: with group 12 cached, closing a dropdown on 12 again reuses the held rates;
            ' picking 15 clears the marker and fetches 15.
            If _CurrentlyLoadedGroup <> cboPERSGroup.SelectedValue.ToString Then
                ' Cleared before the request so that a throw inside this block leaves no group
                ' recorded as cached, and the next choice fetches again.
                _CurrentlyLoadedGroup = ""
                _holdPERSGroupRateData = New GlobalServerCalls.PERSRatesData
                With _holdPERSGroupRateData
                    .FromDistrict = "000"
                    .ToDistrict = "999"
                    .FromGroupCode = cboPERSGroup.SelectedValue.ToString()
                    .ToGroupCode = cboPERSGroup.SelectedValue.ToString()
                End With

                ' This is recorded only when GetPERSRates returns True, so picking the same group
                ' again repeats only a request that did not succeed.
                If GlobalServerCalls.GetPERSRates(_holdPERSGroupRateData) Then
                    _CurrentlyLoadedGroup = cboPERSGroup.SelectedValue.ToString
                End If
            End If
        Catch ex As Exception

        End Try

        Try
            ' ALL binds the group's full held table; a specific district resolves it below. Any
            ' exception, such as having no usable held data, leaves the grid unbound because it
            ' was cleared at the start.
            If cboPERSGroupDistrict.SelectedValue.ToString() = "ALL" Then
                dvPERS = _holdPERSGroupRateData.PERSData.DefaultView
                dvPERS.Sort = "District, RateIDCode, RateIDType ASC"
                'bind the table to the grid
                datasource = New BindingSource
                datasource = New BindingSource
                datasource.DataSource = dvPERS
                grdPERSGroup.DataSource = datasource
            Else
                Try
                    ' The group-district value is padded like the other tabs, for example "7"
                    ' becomes "007".
                    Dim currentselecteditem = cboPERSGroupDistrict.SelectedValue.ToString.PadLeft(3, "0"c)
                    ' The cached group table is only read; dt is a fresh empty copy of its schema,
                    ' so repeat selections of the same group start from unchanged rows.
                    dt = _holdPERSGroupRateData.PERSData.Clone
                    For Each rowview As DataRow In _holdPERSGroupRateData.PERSData.Rows
                        If (rowview.Item("District").ToString = "000" OrElse rowview.Item("District").ToString = currentselecteditem) Then
                            Dim importRate As Boolean
                            importRate = True
                            'Delete the ones with all Resolved Rates
                            If rowview.Item("District").ToString <> "000" AndAlso rowview.Item("RateIDCode").ToString <> "0000" AndAlso rowview.Item("RateIDType").ToString.Trim <> "" Then
                                importRate = False
                            End If
                            ' As on the other tabs, base rows and the district's "0000" or untyped
                            ' rows are imported, and the rest are left out.
                            If importRate = True Then dt.ImportRow(rowview)
                        End If
                    Next rowview
                    'check for the parents that have the childern
                    Try
                        dvConst = "District= '" + currentselecteditem.ToString + "'"
                        Dim dvRates As New DataView(dt, dvConst, "District", DataViewRowState.CurrentRows)
                        ' Each district row found by the District= filter removes the first 000
                        ' row with the same trimmed code and type.
                        For Each drv As System.Data.DataRowView In dvRates
                            Dim parent As String = drv.Item("RateIDCode").ToString.Trim
                            Dim parenttype As String = drv.Item("RateIDType").ToString.Trim
                            For Each datarow1 As System.Data.DataRow In dt.Rows
                                Try
                                    If datarow1.RowState <> DataRowState.Deleted Then
                                        Dim test = datarow1("District", DataRowVersion.Current).ToString
                                        If datarow1("District", DataRowVersion.Current).ToString = "000" AndAlso datarow1("RateIDCode", DataRowVersion.Current).ToString.Trim = parent AndAlso datarow1("RateIDType", DataRowVersion.Current).ToString.Trim = parenttype Then
                                            datarow1.Delete()
                                            Exit For
                                        End If
                                    End If
                                Catch ex As Exception
                                End Try
                            Next
                        Next
                    Catch ex As Exception
                    End Try

                    ' Committing the deletions removes the replaced base rows before the view is
                    ' sorted and bound.
                    dt.AcceptChanges()

                    dvPERS = dt.DefaultView
                    dvPERS.Sort = "District, RateIDCode, RateIDType ASC"
                    'bind the table to the grid
                    datasource = New BindingSource
                    datasource = New BindingSource
                    datasource.DataSource = dvPERS
                    grdPERSGroup.DataSource = datasource
                Catch ex As Exception

                End Try
            End If


        Catch ex As Exception

        End Try
        ' Reached after either display path, including failures, so Verify follows both group-tab
        ' dropdowns.
        EnableDisableFields()
    End Sub

    ''' <summary>
    ''' Appends the message to the status log when STATUSLogging is on, then shows it in the status
    ''' strip. The two steps sit in separate Try blocks, so a logging failure does not stop the
    ''' message being shown, and a missing status manager only skips the display.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging = True Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub


    Private Sub ClearScreen()

    End Sub

    Private Function Description() As String
        Return _DEFAULTDESC
    End Function
    ''' <summary>
    ''' Verify is shared by all tabs and is enabled only when the visible tab's district value is
    ''' numeric, and on the group tab the group code as well. ALL turns it off, and so does any
    ''' exception such as a Nothing selection. Example: district "5" with group "12" enables it,
    ''' while district ALL disables it.
    ''' </summary>
    Private Sub EnableDisableFields()
        Try
            Select Case TabControl1.SelectedTab.Name
                Case "STRS"
                    If IsNumeric(cboSTRSDistrict.SelectedValue.ToString) Then
                        tsbVerify.Enabled = True
                        mnuVerify.Enabled = True
                    Else
                        tsbVerify.Enabled = False
                        mnuVerify.Enabled = False
                    End If
                Case "PERS"
                    If IsNumeric(cboPERSDistrict.SelectedValue.ToString) Then
                        tsbVerify.Enabled = True
                        mnuVerify.Enabled = True
                    Else
                        tsbVerify.Enabled = False
                        mnuVerify.Enabled = False
                    End If
                Case "PERSGroup"
                    If IsNumeric(cboPERSGroupDistrict.SelectedValue.ToString) AndAlso IsNumeric(cboPERSGroup.SelectedValue.ToString) Then
                        tsbVerify.Enabled = True
                        mnuVerify.Enabled = True
                    Else
                        tsbVerify.Enabled = False
                        mnuVerify.Enabled = False
                    End If
            End Select
        Catch ex As Exception
            ' Any failure while reading the dropdowns leaves both Verify controls disabled.
            tsbVerify.Enabled = False
            mnuVerify.Enabled = False
        End Try

    End Sub
    ''' <summary>
    ''' Prints the whole form through TELTANORFormPrinter; the handler around it supplies the busy
    ''' check and cursor.
    ''' </summary>
    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
    ''' <summary>
    ''' Loads named icons from TELTANORGlobal for the form and for each menu and toolbar item. Each
    ''' menu item and its toolbar twin get the same icon, and the toolbar buttons also get tooltips.
    ''' </summary>
    Private Sub SetupIcons()
        With Me
            .Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
        End With
        tsmPrint.ToolTipText = "Print this Form"
        tsmPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsmClose.ToolTipText = "Close this Form"
        tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        mnuGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbGridOutput.ToolTipText = "Grid Output - Shift + F11 "
        tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        mnuVerify.Image = TELTANORGlobal.GetTELTANORIcon("icoCONFIG24").ToBitmap
        tsbVerify.ToolTipText = "Verify - F3"
        tsbVerify.Image = TELTANORGlobal.GetTELTANORIcon("icoCONFIG24").ToBitmap

    End Sub


End Class
