' Builds and fills the two grids on the employee form: FormatMainGrid defines the columns of
' grdRetMaster and grdDetails, and GetApptID loads the current employee's appointment records for
' one district into grdDetails. Data flows from GetDPERSAPPT into _CurrentPAs, through SortDetails
' for ordering, into _AppIDDataTable via SetupDataSetForAppIDRecords, and then to grdDetails
' through a newly created _AppIDBindingSource. The detail grid finds each value by
' DataPropertyName, so the column names built in the table and those set in FormatMainGrid must
' match exactly. Because AutoGenerateColumns is turned off, table columns that have no predefined
' grid column, such as the audit fields, are not shown in grdDetails.
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmPERSEmpInfo
    Inherits Form

    ''' <summary>
    ''' Rebuilds _AppIDDataTable from scratch on each call, first its schema and then one row per
    ''' record, in the order the array already has. Recs is passed ByRef but is only read. Each of
    ''' the two stages has its own Try with an empty Catch. A failure while building the schema can
    ''' leave a table with only some of its columns. A failure while filling rows keeps the rows
    ''' already added and ends the loop.
    ''' </summary>
    Private Sub SetupDataSetForAppIDRecords(ByRef Recs() As DPERSAPPT)
        Dim row As DataRow

        Try
            ' A new table replaces the previous one, so rows from an earlier employee or district
            ' never carry over.
            _AppIDDataTable = New DataTable

            Dim LCol As New DataColumn
            LCol.ColumnName = "Inactive"
            LCol.DataType = GetType(Boolean)
            _AppIDDataTable.Columns.Add(LCol)

            LCol = New DataColumn
            LCol.ColumnName = "EffPeriod"
            LCol.DataType = Type.GetType("System.String")
            ' DataColumn.MaxLength makes the table reject longer strings with an exception, so the
            ' values assigned below are cut to fit where the code uses Mid$.
            LCol.MaxLength = 30
            _AppIDDataTable.Columns.Add(LCol)

            LCol = New DataColumn
            LCol.ColumnName = "EffDate"
            LCol.DataType = Type.GetType("System.String")
            LCol.MaxLength = 10
            _AppIDDataTable.Columns.Add(LCol)

            LCol = New DataColumn
            LCol.ColumnName = "LastDate"
            LCol.DataType = Type.GetType("System.String")
            LCol.MaxLength = 10
            _AppIDDataTable.Columns.Add(LCol)

            LCol = New DataColumn
            LCol.ColumnName = "ApptID"
            LCol.DataType = Type.GetType("System.String")
            LCol.MaxLength = 10
            _AppIDDataTable.Columns.Add(LCol)

            LCol = New DataColumn
            LCol.ColumnName = "CovCode"
            LCol.DataType = Type.GetType("System.String")
            LCol.MaxLength = 5
            _AppIDDataTable.Columns.Add(LCol)

            LCol = New DataColumn
            LCol.ColumnName = "Rate"
            LCol.DataType = Type.GetType("System.String")
            LCol.MaxLength = 30
            _AppIDDataTable.Columns.Add(LCol)

            LCol = New DataColumn
            LCol.ColumnName = "RateType"
            LCol.DataType = Type.GetType("System.String")
            LCol.MaxLength = 30
            _AppIDDataTable.Columns.Add(LCol)

            LCol = New DataColumn
            LCol.ColumnName = "AuditID"
            LCol.DataType = Type.GetType("System.String")
            LCol.MaxLength = 30
            _AppIDDataTable.Columns.Add(LCol)

            LCol = New DataColumn
            LCol.ColumnName = "AuditDate"
            LCol.DataType = Type.GetType("System.String")
            LCol.MaxLength = 30
            _AppIDDataTable.Columns.Add(LCol)

            LCol = New DataColumn
            LCol.ColumnName = "AuditTime"
            LCol.DataType = Type.GetType("System.String")
            LCol.MaxLength = 30
            _AppIDDataTable.Columns.Add(LCol)
        Catch Ex As Exception

        End Try

        Try
            If Not IsNothing(Recs) Then
                For Each Rec As DPERSAPPT In Recs
                    ' Every column value is taken from Rec.Value. The second character of the
                    ' RpaMiscFlag field decides Inactive, and the first character becomes
                    ' RateType.
                    Dim Key As D_PERS_APPT = Rec.Value
                    row = _AppIDDataTable.NewRow
                    ' Only an exact "Y" marks the record inactive; any other value, including a
                    ' blank, gives False.
                    If Key.RpaMiscFlag(1) = "Y" Then

                        row("Inactive") = True
                    Else
                        row("Inactive") = False
                    End If

                    ' The four period parts are trimmed. Any part that is not numeric, including
                    ' an empty one, is replaced by two spaces, so every segment keeps two
                    ' characters and fits the "99/99-99/99" mask on the EffPeriod grid column.
                    Dim lYYb As String = Trim$(Key.RpaEffYyB)
                    Dim lYYe As String = Trim$(Key.RpaEffYyE)
                    Dim lMMb As String = Trim$(Key.RpaEffMmB)
                    Dim lMMe As String = Trim$(Key.RpaEffMmE)
                    If Not IsNumeric(lYYb) Then
                        lYYb = Space(2)
                    End If

                    If Not IsNumeric(lYYe) Then
                        lYYe = Space(2)
                    End If

                    If Not IsNumeric(lMMb) Then
                        lMMb = Space(2)
                    End If

                    If Not IsNumeric(lMMe) Then
                        lMMe = Space(2)
                    End If

                    ' Example: begin month "07", begin year "19", end month blank, end year "20"
                    ' gives "07/19-  /20".
                    row("EffPeriod") = lMMb & "/" & lYYb & "-" & lMMe & "/" & lYYe
                    row("EffDate") = FormatTELTANORDateString(Key.RpaApptEffDate, False)
                    row("LastDate") = FormatTELTANORDateString(Key.RpaLastDateOfService, False)
                    ' Keeps at most the first 10 characters before trimming, which matches the
                    ' column's MaxLength of 10. The coverage code below is cut to 5 in the same
                    ' way.
                    row("ApptID") = Mid$(Key.RpaApptId, 1, 10).Trim
                    row("CovCode") = Mid$(Key.RpaCoverageCode, 1, 5).Trim
                    ' A money text box control is created only to format RpaRetBase: two decimals,
                    ' no dollar sign, no commas and no negatives. Its FormattedValue becomes the
                    ' text stored in the Rate column.
                    Dim lMask As New TELTANORMoneyTextBoxControl
                    lMask.DisplayZeroWhenEmpty = False
                    lMask.DisplayDollarSign = False
                    lMask.DisplayCommas = False
                    lMask.MoneyPrecision = 2
                    lMask.AllowNegativeNumbers = False
                    lMask.ClipText = Key.RpaRetBase.ToString
                    row("Rate") = lMask.FormattedValue
                    row("RateType") = Key.RpaMiscFlag(0)
                    ' The audit fields are stored without being cut. A value longer than 30
                    ' characters would throw, and the outer Catch would then end the loop for the
                    ' remaining records.
                    row("AuditID") = Key.RpaAuditId
                    row("AuditDate") = Key.RpaAuditDate
                    row("AuditTime") = Key.RpaAuditTime
                    _AppIDDataTable.Rows.Add(row)
                    Key = Nothing

                Next
            End If

            ' Marks every loaded row as Unchanged, so changes made later through the bound grid
            ' are the only ones the table reports. This line is skipped if the loop threw an
            ' exception.
            _AppIDDataTable.AcceptChanges()

        Catch Ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Reorders the array in place by a key built from the full year and the month. It fills the
    ''' new array from the last index downward, so the ascending key order ends up descending by
    ''' index: the highest key first among the filled slots. Null records, records with a null
    ''' RmpSsn, and later records whose key repeats an earlier one are dropped. Their slots stay
    ''' Nothing at the start of the array, because the new array keeps the original length. If
    ''' anything throws, including a Nothing array, _Details is left unchanged.
    ''' </summary>
    Private Sub SortDetails(ByRef _Details() As DMasterPERS)
        Try
            Dim lSorted As New SortedList(Of String, DMasterPERS)
            For Each lRecord As DMasterPERS In _Details
                If lRecord Is Nothing Then
                    Continue For
                End If

                If lRecord.Value.RmpSsn Is Nothing Then
                    Continue For
                End If

                ' The key is whatever getFullYear returns for the report year, followed by the
                ' report month; SortedList orders these keys as strings.
                Dim lYear As String = getFullYear(lRecord.Value.RmpRepYear) + lRecord.Value.RmpRepMonth
                ' Only the first record for each key is kept; any later duplicate is skipped
                ' without notice.
                If Not lSorted.ContainsKey(lYear) Then
                    lSorted.Add(lYear, lRecord)
                End If
            Next

            Dim lPair As KeyValuePair(Of String, DMasterPERS)
            Dim NewRecs(_Details.Length - 1) As DMasterPERS

            Dim lEnum As IEnumerator = lSorted.GetEnumerator
            ' Example: three records with keys "200101", "200203" and "200203" give two entries.
            ' "200101" goes to index 2, "200203" to index 1, and index 0 stays Nothing.
            Dim lCount As Integer = _Details.Length - 1
            While lEnum.MoveNext
                lPair = CType(lEnum.Current, KeyValuePair(Of String, DMasterPERS))
                NewRecs(lCount) = lPair.Value
                lCount = lCount - 1
            End While

            _Details = NewRecs

        Catch Ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the columns of both grids. Each column is named through its position index right
    ''' after being added, so each grid is expected to start with no columns. Extra columns already
    ''' present would shift these indexes.
    ''' </summary>
    Private Sub FormatMainGrid()
        With grdRetMaster

            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = True
            ' A fixed-width font is used for both the cells and the headers of each grid.
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            ' The five name and period columns on grdRetMaster reuse column objects held in
            ' fields, while the three audit columns are created here by name and set to read only.
            .Columns.Add(_EFFMMCol)
            .Columns(0).Name = "EFFMM"
            .Columns(0).HeaderText = "EFF MM"
            .Columns("EFFMM").Width = 40
            .Columns("EFFMM").ReadOnly = False
            .Columns("EFFMM").Visible = True
            .Columns("EFFMM").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("EFFMM").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EFFMM").DataPropertyName = "EFFMM"
            .Columns("EFFMM").SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns.Add(_EFFYYCol)
            .Columns(1).Name = "EFFYY"
            .Columns(1).HeaderText = "EFF YY"
            .Columns("EFFYY").Width = 40
            .Columns("EFFYY").ReadOnly = False
            .Columns("EFFYY").Visible = True
            .Columns("EFFYY").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("EFFYY").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EFFYY").DataPropertyName = "EFFYY"
            .Columns("EFFYY").SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns.Add(_LastNameCol)
            .Columns(2).Name = "LastName"
            .Columns(2).HeaderText = "Last Name"
            .Columns("LastName").Width = 195
            .Columns("LastName").ReadOnly = False
            .Columns("LastName").Visible = True
            .Columns("LastName").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("LastName").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("LastName").DataPropertyName = "LastName"
            .Columns("LastName").SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns.Add(_FirstNameCol)
            .Columns(3).Name = "FirstName"
            .Columns(3).HeaderText = "First Name"
            .Columns("FirstName").Width = 195
            .Columns("FirstName").ReadOnly = False
            .Columns("FirstName").Visible = True
            .Columns("FirstName").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("FirstName").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("FirstName").DataPropertyName = "FirstName"
            .Columns("FirstName").SortMode = DataGridViewColumnSortMode.NotSortable


            .Columns.Add(_MiddleNameCol)
            .Columns(4).Name = "MiddleName"
            .Columns(4).HeaderText = "Middle Name"
            .Columns("MiddleName").Width = 192
            .Columns("MiddleName").ReadOnly = False
            .Columns("MiddleName").Visible = True
            .Columns("MiddleName").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("MiddleName").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("MiddleName").DataPropertyName = "MiddleName"
            .Columns("MiddleName").SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns.Add("AuditID", "AuditID")
            .Columns("AuditID").HeaderText = "Audit ID"
            .Columns("AuditID").Width = 70
            .Columns("AuditID").ReadOnly = True
            .Columns("AuditID").Visible = True
            .Columns("AuditID").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("AuditID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("AuditID").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AuditID").DataPropertyName = "AuditID"

            .Columns.Add("AuditDate", "AuditDate")
            .Columns("AuditDate").HeaderText = "Audit Date"
            .Columns("AuditDate").Width = 80
            .Columns("AuditDate").ReadOnly = True
            .Columns("AuditDate").Visible = True
            .Columns("AuditDate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("AuditDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("AuditDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AuditDate").DataPropertyName = "AuditDate"

            .Columns.Add("AuditTime", "AuditTime")
            .Columns("AuditTime").HeaderText = "Audit Time"
            .Columns("AuditTime").Width = 80
            .Columns("AuditTime").ReadOnly = True
            .Columns("AuditTime").Visible = True
            .Columns("AuditTime").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("AuditTime").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("AuditTime").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AuditTime").DataPropertyName = "AuditTime"

        End With

        ' Load grid Settings
        SaveCustomSettings.LoadGridSettings(grdRetMaster, True, True, False, "frmPERSEmpInfoRetMaster")


        With grdDetails

            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = True
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            ' Every DataPropertyName below must equal a column name created in
            ' SetupDataSetForAppIDRecords for the cell to show a value.
            .Columns.Add(_InactiveCol)
            .Columns(0).Name = "Inactive"
            .Columns(0).HeaderText = "Inactive"
            .Columns("Inactive").Width = 67
            .Columns("Inactive").ReadOnly = False
            .Columns("Inactive").Visible = True
            .Columns("Inactive").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Inactive").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Inactive").DataPropertyName = "Inactive"
            .Columns("Inactive").SortMode = DataGridViewColumnSortMode.NotSortable

            ' The mask is set before the column is added; its layout matches the MM/YY-MM/YY
            ' string built for EffPeriod.
            _EffPeriodCol.Mask = "99/99-99/99"
            .Columns.Add(_EffPeriodCol)
            .Columns(1).Name = "EffPeriod"
            .Columns(1).HeaderText = "Effective Period"
            .Columns("EffPeriod").Width = 130
            .Columns("EffPeriod").ReadOnly = False
            .Columns("EffPeriod").Visible = True
            .Columns("EffPeriod").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("EffPeriod").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EffPeriod").DataPropertyName = "EffPeriod"
            .Columns("EffPeriod").SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns.Add(_EffDateCol)
            .Columns(2).Name = "EffDate"
            .Columns(2).HeaderText = "Effective Date"
            .Columns("EffDate").Width = 120
            .Columns("EffDate").ReadOnly = False
            .Columns("EffDate").Visible = True
            .Columns("EffDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("EffDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EffDate").DataPropertyName = "EffDate"
            .Columns("EffDate").SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns.Add(_LastDateCol)
            .Columns(3).Name = "LastDate"
            .Columns(3).HeaderText = "Last Date of Service"
            .Columns("LastDate").Width = 155
            .Columns("LastDate").ReadOnly = False
            .Columns("LastDate").Visible = True
            .Columns("LastDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("LastDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("LastDate").DataPropertyName = "LastDate"
            .Columns("LastDate").SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns.Add(_ApptIDCol)
            .Columns(4).Name = "ApptID"
            .Columns(4).HeaderText = "Appointment ID"
            .Columns("ApptID").Width = 120
            .Columns("ApptID").ReadOnly = False
            .Columns("ApptID").Visible = True
            .Columns("ApptID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("ApptID").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("ApptID").DataPropertyName = "ApptID"
            .Columns("ApptID").SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns.Add(_CovCodeCol)
            .Columns(5).Name = "CovCode"
            .Columns(5).HeaderText = "Coverage Code"
            .Columns("CovCode").Width = 120
            .Columns("CovCode").ReadOnly = False
            .Columns("CovCode").Visible = True
            .Columns("CovCode").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("CovCode").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("CovCode").DataPropertyName = "CovCode"
            .Columns("CovCode").SortMode = DataGridViewColumnSortMode.NotSortable

            .Columns.Add(_RateCol)
            .Columns(6).Name = "Rate"
            .Columns(6).HeaderText = "Rate"
            .Columns("Rate").Width = 100
            .Columns("Rate").ReadOnly = False
            .Columns("Rate").Visible = True
            .Columns("Rate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("Rate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Rate").DataPropertyName = "Rate"
            .Columns("Rate").SortMode = DataGridViewColumnSortMode.NotSortable

            ' These are the choices the Rate Type column offers. The blank entry covers records
            ' whose first RpaMiscFlag character is empty, and a bound RateType value must match
            ' one of the four entries.
            _RateTypeCol.Items.Add("")
            _RateTypeCol.Items.Add("H")
            _RateTypeCol.Items.Add("D")
            _RateTypeCol.Items.Add("M")


            .Columns.Add(_RateTypeCol)
            .Columns(7).Name = "RateType"
            .Columns(7).HeaderText = "Rate Type"
            .Columns("RateType").Width = 80
            .Columns("RateType").ReadOnly = False
            .Columns("RateType").Visible = True
            .Columns("RateType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RateType").DataPropertyName = "RateType"
            .Columns("RateType").SortMode = DataGridViewColumnSortMode.NotSortable

        End With

        ' Load grid Settings
        SaveCustomSettings.LoadGridSettings(grdDetails, True, True, False, "frmPERSEmpInfoDetails")


    End Sub
    ''' <summary>
    ''' Does nothing if no employee SSN is set. Otherwise it reloads the appointment records for
    ''' _CurrentAppIDDist and rebinds grdDetails. The steps run in a fixed order: fetch, sort, build
    ''' the table, then bind, so the grid shows the rows in their sorted order.
    ''' </summary>
    Private Sub GetApptID()
        If CurrentEmployee.SSN Is Nothing Then
            Exit Sub
        End If

        ' Clears the unsaved-changes flag, because the grid is about to be replaced with freshly
        ' fetched data.
        _AppIDDirty = False

        _CurrentPAs = Nothing

        ' Records are requested through the shared socket proxy for the current district and SSN.
        _CurrentPAs = GetDPERSAPPT(EntryPoint._MySocketProxy, _CurrentAppIDDist, CurrentEmployee.SSN, False)

        ' The group box caption names the district whose appointments are shown.
        gbxApptID.Text = "District " & _CurrentAppIDDist & " Appointment IDs"
        SortDetails(_CurrentPAs)
        SetupDataSetForAppIDRecords(_CurrentPAs)
        ' A new BindingSource is created on each load so the grid binds to the table just rebuilt
        ' rather than the one it replaced.
        _AppIDBindingSource = New BindingSource
        _AppIDBindingSource.DataSource = _AppIDDataTable
        grdDetails.DataSource = _AppIDBindingSource

    End Sub

End Class
