' Manages the reporting period and the rows of the PERS transaction grid (qgRetTrans) for one
' employee's form. SetupPresetDate chooses a year and month, either from the global defaults or
' from transaction-control records. For the records, it starts a fetch and pumps messages until
' TransCtlDataRcvd fills _OriginalDic and clears _GettingData. GetMTRANSCTL and
' ShowMTRANSCTLStatus then switch the form between view and edit according to the period's status.
' The grid helpers decide whether a row holds user input, map dpt field names to column names, and
' keep the service-credit type combo supplied with every code a row may hold. Menu handlers hand
' the current employee to EmployeeLoader for window management.
Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.DBAccess
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Partial Class frmPERSData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True at the first listed cell whose value is not blank after trimming, and False
    ''' only when every checked cell is empty. colStatus follows its own rule: it counts only when
    ''' the cell is editable and holds exactly "I". For example, a row whose only content is an
    ''' editable status of "A" returns False.
    ''' </summary>
    Private Function RowHasValue(row As Integer) As Boolean
        Dim cell As DataGridViewCell

        With qgRetTrans
            cell = .Rows(row).Cells("colBoContAmt")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colRetBaseSalary")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colRetContAmt")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colRetGross")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colRetRate")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colSurvBen")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colUnits")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colBoContCode")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colPersCoverageCode")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colRetContCode")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colRetPayCode")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colServMonth")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colServYear")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colStatus")
            ' A status cell alone does not make a row count as entered unless the user could set
            ' it and it reads "I".
            If Not cell.ReadOnly AndAlso cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim = "I" Then
                Return True
            End If
            cell = .Rows(row).Cells("colWorkSched")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colWrNo")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colWrNo2")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colExtValidFlag")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colServBegDate")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colServEndDate")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colPuContAmt")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colScType")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colScCat")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colapptid")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
            cell = .Rows(row).Cells("colMiscFlags")
            If cell.Value IsNot Nothing AndAlso cell.Value.ToString.Trim <> "" Then
                Return True
            End If
        End With

        Return False
    End Function

    Private Sub InitNewRow(row As Integer)
        ' The new record gets a fresh sequence number before LoadPersTransField writes it into the
        ' given row.
        Dim dpt As D_PERS_TRANS = NewDpt()
        dpt.DptSeqNo = GetNewSeqNo()
        LoadPersTransField(row, dpt, True)
    End Sub

    Private Sub SortGrid()
        With qgRetTrans
            ' Orders the rows by the colSort column, so the row order depends on whatever values
            ' that column is given.
            .Sort(.Columns("colSort"), ListSortDirection.Ascending)
        End With
    End Sub

    ''' <summary>
    ''' Maps a record field name to its grid column and returns -1 for an empty or unknown name. The
    ''' "dpt" prefix is matched case-insensitively, so "DptUnits" looks up "colUnits". A name
    ''' without the prefix is looked up unchanged.
    ''' </summary>
    Private Function ColumnIndex(FieldName As String) As Integer
        If FieldName = "" Then
            Return -1
        End If
        If FieldName.ToLower.StartsWith("dpt") Then
            FieldName = "col" & FieldName.Substring(3)
        End If
        If qgRetTrans.Columns(FieldName) Is Nothing Then
            Return -1
        End If
        Return qgRetTrans.Columns(FieldName).Index
    End Function

    ''' <summary>
    ''' Presets the reporting year and month, then loads that period's control record. The result
    ''' goes to modGlobal._PERSPresetDate only when the preset succeeded and the period is open or
    ''' reopened.
    ''' </summary>
    Private Sub SetupPresetDate(Optional StartFromUserEntry As Boolean = False)
        Dim presetMonth As Integer = 0
        Dim presetYear As Integer = 0
        Dim presetFailed As Boolean = False

        Try
            ' Stays set while the year and month controls are written, and the Finally block
            ' clears it even when an error occurs.
            _LoadingDefaults = True
            Dim parms As MTransCtl.MTransCtlSearchMultipleParms

            ' Global defaults take precedence when both are set, and no server request is made in
            ' that case. A non-numeric default year makes CInt throw, which marks the preset as
            ' failed.
            If modGlobal._DefaultPERSMonth <> "" AndAlso modGlobal._DefaultPERSYear <> "" Then
                qtxtYear.Text = modGlobal._DefaultPERSYear
                modGlobal.SetPERSActualMonth(qcboMonth, modGlobal._DefaultPERSMonth)
                modGlobal.SelectItemByString(qcboMonthID, modGlobal._DefaultPERSMonth, 2)
                presetYear = CInt(modGlobal._DefaultPERSYear)
                presetMonth = modGlobal.GetPERSActualMonth(modGlobal._DefaultPERSMonth)
            Else
                ' Without defaults, asks for the PERS control records of one year. That year comes
                ' from the year box when it holds four digits, otherwise from today's date. Month,
                ' status and every date bound are blanked.
                parms = _MTransCtl.SearchMultipleParms
                parms.RetirementSystem = MTransCtl.eRetirementSystem.PERS
                If IsNumeric(qtxtYear.Text) AndAlso qtxtYear.Text.Length = 4 Then
                    parms.Year = qtxtYear.Text
                Else
                    parms.Year = Date.Today.Year.ToString
                End If
                parms.Month = ""
                parms.Status = ""
                parms.DateOpenStartValue = Nothing
                parms.DateOpenEndValue = Nothing
                parms.DateClosedStartValue = Nothing
                parms.DateClosedEndValue = Nothing
                parms.DateReopenedStartValue = Nothing
                parms.DateReopenedEndValue = Nothing
                _MTransCtl.SearchMultipleParms = parms

                ' The handler is attached before the request starts. TransCtlDataRcvd detaches it
                ' and clears _GettingData, which is the only thing that ends the wait loop below.
                AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
                _GettingData = True
                _MTransCtl.GetMultipleRecords(EntryPoint._MySocketProxy)
                While _GettingData
                    Application.DoEvents()
                End While

                ' Picks the latest open ("O") or reopened ("R") period. The first match sets both
                ' maxima. A later record replaces them only if its actual month is at least the
                ' current one and its reporting month number is strictly greater.
                If _OriginalDic.Count > 0 Then
                    Dim maxActualMonth As Integer = 0
                    Dim maxRepMonth As Integer = 0
                    For Each kvp As KeyValuePair(Of String, M_TRANS_CTL) In _OriginalDic
                        If kvp.Value.MtcStatus = "O" OrElse kvp.Value.MtcStatus = "R" Then
                            If maxActualMonth = 0 Then
                                maxActualMonth = modGlobal.GetPERSActualMonth(kvp.Value.MtcRepMonth.ToString.PadLeft(2, "0"c))
                                maxRepMonth = CInt(kvp.Value.MtcRepMonth)
                            ElseIf modGlobal.GetPERSActualMonth(kvp.Value.MtcRepMonth.ToString.PadLeft(2, "0"c)) >= maxActualMonth AndAlso CInt(kvp.Value.MtcRepMonth) > maxRepMonth Then
                                maxActualMonth = modGlobal.GetPERSActualMonth(kvp.Value.MtcRepMonth.ToString.PadLeft(2, "0"c))
                                maxRepMonth = CInt(kvp.Value.MtcRepMonth)
                            End If
                        End If
                    Next
                    ' The year shown is the one that was searched, not a year read from the
                    ' matched records.
                    presetYear = CInt(parms.Year)
                    presetMonth = maxActualMonth
                    qtxtYear.Text = presetYear.ToString
                    modGlobal.SetPERSActualMonth(qcboMonth, maxActualMonth.ToString.PadLeft(2, "0"c))
                    modGlobal.SelectItemByString(qcboMonthID, maxRepMonth.ToString.PadLeft(2, "0"c), 2)
                Else
                    ' With no records, the year comes from the box or from the user's expanded
                    ' year, and the month defaults to 1.
                    If IsNumeric(qtxtYear.Text) AndAlso qtxtYear.Text.Length = 4 Then
                        presetYear = CInt(qtxtYear.Text)
                    Else
                        presetYear = CInt(modGlobal.getFullYear(TELTANORClass.UserYear))
                        qtxtYear.Text = presetYear.ToString
                    End If
                    presetMonth = 1
                    qtxtYear.Text = presetYear.ToString
                    modGlobal.SetPERSActualMonth(qcboMonth, presetMonth.ToString.PadLeft(2, "0"c))
                    modGlobal.SelectItemByString(qcboMonthID, presetMonth.ToString.PadLeft(2, "0"c), 2)
                End If
            End If
        Catch ex As Exception
            presetFailed = True
            DisplayStatus(ex.Message)
        Finally
            _LoadingDefaults = False
        End Try

        ' Runs even when presetting failed, so the control record and the form mode are always
        ' refreshed. Errors here are ignored.
        Try
            GetMTRANSCTL()
            ShowMTRANSCTLStatus()
            If Not IsNothing(_MTransCtlRec.MtcStatus) Then
                If Not presetFailed AndAlso (_MTransCtlRec.MtcStatus = "O" OrElse _MTransCtlRec.MtcStatus = "R") Then
                    modGlobal._PERSPresetDate = DateSerial(presetYear, presetMonth, 1)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Completion handler for the fetch started in SetupPresetDate. It replaces _OriginalDic before
    ''' reading results, so an empty or failed fetch leaves it empty.
    ''' </summary>
    Private Sub TransCtlDataRcvd()
        Try
            Dim recs() As M_TRANS_CTL = Nothing
            _OriginalDic = New Dictionary(Of String, M_TRANS_CTL)
            RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
            Try
                recs = _MTransCtl.Requested_MTransCtlMultipleData
            Catch
            End Try
            If recs Is Nothing OrElse recs.Length = 0 Then
                Exit Sub
            End If
            For Each rec As M_TRANS_CTL In recs
                ' Records with a blank year or month are skipped. The key joins the expanded year
                ' with the month text: if getFullYear gives "2024" and the month is "05", the key
                ' is "202405". Only the first record for each key is kept.
                If Trim(rec.MtcRepYear) <> "" AndAlso Trim(rec.MtcRepMonth) <> "" Then
                    Dim fullYear As String = modGlobal.getFullYear(rec.MtcRepYear)
                    Dim repMonth As String = rec.MtcRepMonth
                    Dim key As String = fullYear & repMonth
                    If Not _OriginalDic.ContainsKey(key) Then
                        _OriginalDic.Add(key, rec)
                    End If
                End If
            Next
        Catch ex As Exception
        Finally
            ' Finally runs on the early Exit Sub too, so the waiting loop in SetupPresetDate is
            ' released on every path.
            ResetDirtyFlag()
            _GettingData = False
        End Try
    End Sub

    ''' <summary>
    ''' Closed periods, and periods without a control record, are view-only. Open and reopened
    ''' periods are editable. Any other code leaves the mode and label unchanged.
    ''' </summary>
    Private Sub ShowMTRANSCTLStatus()
        Select Case _MTransCtlRec.MtcStatus
            ' Under VB string comparison, an empty status also matches Nothing.
            Case Nothing
                Mode = TELTANOREnumerations.DATA_FORM_MODE.View
                qlRTStatus.Text = "Reporting Period control not established"
            Case "C"
                Mode = TELTANOREnumerations.DATA_FORM_MODE.View
                qlRTStatus.Text = "Closed"
            Case "O"
                Mode = TELTANOREnumerations.DATA_FORM_MODE.Edit
                qlRTStatus.Text = "Open"
            Case "R"
                Mode = TELTANOREnumerations.DATA_FORM_MODE.Edit
                qlRTStatus.Text = "Reopened"
        End Select
    End Sub

    Private ReadOnly Property Month As String
        Get
            ' Takes the first two characters of the month-ID combo text, so the text must be at
            ' least two characters long or Substring throws.
            Return qcboMonthID.Text.Substring(0, 2)
        End Get
    End Property

    Private Sub StartProgress()
        Try
            If _SSManager Is Nothing OrElse _SSManager.ProgressbarPanel Is Nothing OrElse tspProgress Is Nothing Then
                Exit Sub
            End If
            ' Switching to Blocks and zeroing the bar before Marquee restarts the animation from
            ' the beginning. The method does nothing when the status strip manager, its panel or
            ' the bar is missing.
            tspProgress.Style = ProgressBarStyle.Blocks
            tspProgress.Value = 0
            tspProgress.Style = ProgressBarStyle.Marquee
            tspProgress.Visible = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Switches the bar back to Blocks and, when Peg is set, fills it to 100. It does not hide the
    ''' bar itself; it enables tmrCloseProgress instead, and disables that timer if anything fails.
    ''' </summary>
    Private Sub CloseProgress(Optional Peg As Boolean = True)
        Try
            If _SSManager Is Nothing OrElse _SSManager.ProgressbarPanel Is Nothing OrElse tspProgress Is Nothing Then
                Exit Sub
            End If
            tspProgress.Style = ProgressBarStyle.Blocks
            If Peg Then
                tspProgress.Value = 100
            End If
            tmrCloseProgress.Enabled = True
        Catch ex As Exception
            tmrCloseProgress.Enabled = False
        End Try
    End Sub

    Private Function EDFromEmployeePoolArray(IDX As Integer) As Employee.EMP_DATA
        Dim emp As New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)
        ' Converts the pool entry at IDX into an EMP_DATA structure. IDX must be a valid index
        ' into EmployeeLoader.EmployeePoolArray.
        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function

    ''' <summary>
    ''' Keeps the category cell of the current row in step with the chosen service-credit type. A
    ''' blank type clears the category; otherwise the category comes from _PERSCTType.GetCategory.
    ''' Any failure, such as no selected value, is ignored.
    ''' </summary>
    Private Sub SCTypeValueChanged(Sender As Object, e As EventArgs)
        Try
            Dim typeCode As String = CType(Sender, DataGridViewComboBoxEditingControl).SelectedValue.ToString
            If typeCode.Trim = "" Then
                qgRetTrans.SetCellValue(qgRetTrans.Columns("colScCat").Index, qgRetTrans.GetCurrentRow, "")
            Else
                qgRetTrans.SetCellValue(qgRetTrans.Columns("colScCat").Index, qgRetTrans.GetCurrentRow, _PERSCTType.GetCategory(typeCode))
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the service-credit types for the current employee's district and binds them to grid
    ''' column 22, found by position. Moving that column would bind the list to the wrong column.
    ''' Failures leave the combo unbound.
    ''' </summary>
    Private Sub LoadSCTypeCombo()
        Try
            _PERSCTType = New GlobalServerCalls.PERSSCTypeData
            If GlobalServerCalls.PERSSCTypeRecs(_PERSCTType, _CurrentEmployee.District) Then
                With CType(qgRetTrans.Columns(22), DataGridViewComboBoxColumn)
                    Try
                        .DataSource = _PERSCTType.RecordData
                        .DisplayMember = "DisplayValue"
                        .ValueMember = "TypeCode"
                        .DropDownWidth = 250
                    Catch ex As Exception
                    End Try
                End With
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A bound combo cell can only show values present in its data source. When a row's stored type
    ''' code is missing from the list, a placeholder row is added: its display text is the code
    ''' itself, it carries the given category, and it is marked UnselectableValue "Y".
    ''' </summary>
    Private Sub SeeIfSCTypeIsInCombo(DptScType As String, DptScCat As String)
        Try
            If DptScType.Trim = "" Then
                Exit Sub
            End If
            Dim filter As String = "TypeCode= '" & DptScType & "'"
            If _PERSCTType.RecordData.Select(filter).Length > 0 Then
                Exit Sub
            End If
            Dim dt As DataTable = _PERSCTType.RecordData
            Dim newRow As DataRow = dt.NewRow
            newRow("TypeCode") = DptScType
            newRow("TypeDescription") = ""
            newRow("TypeAbbreviation") = ""
            newRow("CategoryCode") = DptScCat
            newRow("TypeActualCode") = ""
            newRow("UseFlag") = ""
            newRow("MiscFlags") = ""
            newRow("UseSourceFlag") = ""
            newRow("DisplayValue") = DptScType
            newRow("UnselectableValue") = "Y"
            dt.Rows.Add(newRow)
            ' Accepting changes keeps the placeholder from appearing as a pending addition to the
            ' table.
            dt.AcceptChanges()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Blank input passes without reloading anything. Non-numeric input and values from 100 to 1900
    ''' are rejected and keep focus in the box. For example, "24" passes and is expanded by
    ''' getFullYear, while "1850" is refused.
    ''' </summary>
    Private Sub qtxtYear_Validating(sender As Object, e As CancelEventArgs) Handles qtxtYear.Validating
        Dim i As Integer

        If BlankStringValue(qtxtYear.Text) Then
            Exit Sub
        End If

        If Not IsNumeric(qtxtYear.Text) Then
            DisplayStatus("Year should be 1, 2 or 4 digits")
            e.Cancel = True
            Exit Sub
        End If
        i = CInt(qtxtYear.Text)
        If (i >= 100) And (i <= 1900) Then
            DisplayStatus("Year out of range")
            e.Cancel = True
            Exit Sub
        End If
        ' An accepted year is expanded, the control record and mode are reloaded for it, and the
        ' grid is searched again.
        qtxtYear.Text = CoreRoutines.getFullYear(qtxtYear.Text)
        GetMTRANSCTL()
        ShowMTRANSCTLStatus()
        Search()
    End Sub

    Private Sub btnSSN_Click(sender As Object, e As EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub

    ''' <summary>
    ''' Toggles whether the SSN caption is visible and keeps the button text matching that state.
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
    ''' Copies the listed fields from dptOrig onto dpt. Fields not listed keep whatever value dpt
    ''' already had. The status is copied only when SkipStatus is False; with the default, dpt keeps
    ''' its own status.
    ''' </summary>
    Private Sub FillDptFromOrig(ByRef dptOrig As D_PERS_TRANS, ByRef dpt As D_PERS_TRANS, Optional SkipStatus As Boolean = True)
        dpt.DptAuditDate = dptOrig.DptAuditDate
        dpt.DptAuditId = dptOrig.DptAuditId
        dpt.DptAuditTime = dptOrig.DptAuditTime
        dpt.DptBoContAmt = dptOrig.DptBoContAmt
        dpt.DptBoContCode = dptOrig.DptBoContCode
        dpt.DptDiNo = dptOrig.DptDiNo
        dpt.DptPersCoverageCode = dptOrig.DptPersCoverageCode
        dpt.DptRepMonth = dptOrig.DptRepMonth
        dpt.DptRepYear = dptOrig.DptRepYear
        dpt.DptRetBaseSalary = dptOrig.DptRetBaseSalary
        dpt.DptRetContAmt = dptOrig.DptRetContAmt
        dpt.DptRetContCode = dptOrig.DptRetContCode
        dpt.DptRetGross = dptOrig.DptRetGross
        dpt.DptRetPayCode = dptOrig.DptRetPayCode
        dpt.DptRetRate = dptOrig.DptRetRate
        dpt.DptSeqNo = dptOrig.DptSeqNo
        dpt.DptServMonth = dptOrig.DptServMonth
        dpt.DptServYear = dptOrig.DptServYear
        dpt.DptSsn = dptOrig.DptSsn
        dpt.DptSsn0 = dptOrig.DptSsn0
        dpt.DptSsn02 = dptOrig.DptSsn02
        dpt.DptSsn2 = dptOrig.DptSsn2
        If Not SkipStatus Then
            dpt.DptStatus = dptOrig.DptStatus
        End If
        dpt.DptSurvBen = dptOrig.DptSurvBen
        dpt.DptUnits = dptOrig.DptUnits
        dpt.DptWorkSched = dptOrig.DptWorkSched
        dpt.DptWrNo = dptOrig.DptWrNo
        dpt.DptWrNo2 = dptOrig.DptWrNo2
    End Sub

    Private Sub frmPERSData_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        _IsLoaded = False
    End Sub

    Private Function Description() As String
        ' Uses the linked node's trimmed description when a node is attached, and _DEFAULTDESC
        ' otherwise.
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        End If
        Return Trim(_MyLinkNode.Description)
    End Function

    Private Sub _MTransCtl_DisplayStatusMessage(msg As String) Handles _MTransCtl.DisplayStatusMessage
        DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' Asks _MTransCtl to cancel a record fetch that is still in progress.
    ''' </summary>
    Private Sub tsbStopSearching_Click(sender As Object, e As EventArgs) Handles tsmStopSearching.Click, tsbStopSearching.Click
        ToggleCancelButton(False)
        _MTransCtl.CancelGetRecords()
    End Sub

    Private Sub ToggleCancelButton(OnOff As Boolean)
    End Sub

    ''' <summary>
    ''' These menu handlers convert the current employee structure into an Employee object and let
    ''' EmployeeLoader show, close, minimize or rearrange the matching data forms.
    ''' </summary>
    Private Sub tsmShowThis_Click(sender As Object, e As EventArgs) Handles tsmShowThis.Click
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

    ''' <summary>
    ''' Resets each column to its default width by name. An exception stops the loop, so columns
    ''' after a failing one keep their current width.
    ''' </summary>
    Private Sub tsbRestoreDefaultColumnWidths_Click(sender As Object, e As EventArgs) Handles tsmRestoreDefaultColumnWidths.Click, tsbRestoreDefaultColumnWidths.Click
        Try
            For Each col As DataGridViewColumn In qgRetTrans.Columns
                col.Width = DefaultColumnWidth(col.Name)
            Next
        Catch ex As Exception
        End Try
    End Sub

End Class
