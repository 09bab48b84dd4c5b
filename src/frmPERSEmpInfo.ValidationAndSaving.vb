Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.TELTANORNetBase
Imports System.Data.SqlTypes
Partial Public Class frmPERSEmpInfo
    Inherits System.Windows.Forms.Form

#Region "Class Level Declarations"

    'Private declarations

#End Region

#Region "Validation Required Functions"

    Public Function ValidateData(ByVal data As Object) As Boolean
        'Confirm that current data is valid before saving. 
        DisplayStatus("Validating ...")

        If RetirementMasterDirty() Then
            'This part if a hack to stop crash
            If _XferRecord.DrmLastName = "" Then
                MsgBox("Last name is required", MsgBoxStyle.Exclamation)
                qtxtActLName.Focus()
                qtxtActLName.SelectAll()
                Return False
            End If

            ' Any exception while reading these records is swallowed, so the name comparison is
            ' skipped and validation goes on.
            Try
                If Not _RetMasterRecs Is Nothing Then
                    If _RetMasterRecs.Count > 0 Then
                        Dim nrec As String
                        For Each nrec In _RetMasterRecs
                            ' Only the first row with "A" in column 33 is compared, as a
                            ' fixed-width record: last name in 13-22, first name in 23-30, middle
                            ' in 31-32. If its names match the edited ones, the save is refused as
                            ' having no changes. If they differ, the loop ends and validation
                            ' continues.
                            If Mid(nrec, 33, 1) = "A" Then
                                Dim lname As String = Trim(Mid(nrec, 13, 10))
                                Dim fname As String = Trim(Mid(nrec, 23, 8))
                                Dim mname As String = Trim(Mid(nrec, 31, 2))

                                If lname <> Trim(_XferRecord.DrmLastName) Or _
                                        fname <> Trim(_XferRecord.DrmFirstName) Or _
                                        mname <> Trim(_XferRecord.DrmMidInit) Then
                                    Exit For
                                Else
                                    DisplayStatus("No changes to save")
                                    Return False
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception

            End Try
        End If

        If RetirementMasterMyCalPERSDirty() Then
            Dim RowIndex As Integer = 0
            For Each R As DataRow In _RetMasterDataTable.Rows
                RowIndex += 1

                Try
                    ' A non-numeric value, an out-of-range month and a conversion exception all
                    ' give the same message and stop validation.
                    If IsNumeric(R("EFFMM").ToString.Trim) Then
                        If CInt(R("EFFMM")) >= 1 AndAlso CInt(R("EFFMM")) <= 12 Then
                        Else
                            MsgBox("Row " & RowIndex.ToString & ": Effective month must be from 1 to 12",
                                 MsgBoxStyle.Exclamation)
                            Return False
                        End If

                    Else
                        MsgBox("Row " & RowIndex.ToString & ": Effective month must be from 1 to 12",
                                 MsgBoxStyle.Exclamation)
                        Return False
                    End If
                Catch ex As Exception
                    MsgBox("Row " & RowIndex.ToString & ": Effective month must be from 1 to 12",
                                     MsgBoxStyle.Exclamation)
                    Return False
                End Try

                Try
                    If Not IsNumeric(R("EFFYY").ToString.Trim) Then
                        MsgBox("Row " & RowIndex.ToString & ": Effective year is required",
                                     MsgBoxStyle.Exclamation)
                        Return False
                    End If
                Catch ex As Exception
                    MsgBox("Row " & RowIndex.ToString & ": Effective year is required",
                                     MsgBoxStyle.Exclamation)
                    Return False
                End Try

                Try
                    If R("LastName").ToString.Trim = "" Then
                        MsgBox("Row " & RowIndex.ToString & ": Last name is required",
                             MsgBoxStyle.Exclamation)
                        Return False
                    End If
                Catch ex As Exception
                    MsgBox("Row " & RowIndex.ToString & ": Last name is required",
                             MsgBoxStyle.Exclamation)
                    Return False
                End Try

                'Now make sure there isn't another row with same date
                Dim Vsearch As New DataView(_RetMasterDataTable, "EFFMM = '" & R("EFFMM").ToString & "'" &
                                                " AND EFFYY = '" & R("EFFYY").ToString & "'", "EFFMM", DataViewRowState.CurrentRows)
                If Vsearch.Count > 1 Then
                    MsgBox("Effective month (" & R("EFFMM").ToString & _
                           ") and year (" & R("EFFYY").ToString & _
                           ") exists in multiple rows", MsgBoxStyle.Exclamation)
                    Return False
                End If
            Next
        End If

        If PERSIDDirty() Then
            ' The length check and the duplicate lookup below both use the trimmed text.
            If Not IsNumeric(qtbId.Text.Trim) OrElse qtbId.Text.Trim.Length <> 10 Then
                MsgBox("You must enter all 10 digits of the PERS ID", MsgBoxStyle.Exclamation)
                Return False
            End If
            If XRefExistsForOtherEmp(qtbId.Text.Trim) Then
                MsgBox("ID " & qtbId.Text.Trim & " is already in use by another employee", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        If AppointmentIDDirty() Then
            Dim RowIndex As Integer = 0
            For Each R As DataRow In _AppIDDataTable.Rows
                RowIndex += 1
                ' Padding to 11 characters keeps the Mid calls below from running past the end of
                ' a short or empty value. Months sit at 1-2 and 7-8 and years at 4-5 and 10-11.
                ' Blank parts are not numeric, so ValidateMMYY lets an all-blank period through.
                Dim ef As String = R("EffPeriod").ToString.PadRight(11, " "c)

                If Not ValidateMMYY(Mid(ef, 1, 2), Mid(ef, 4, 2), RowIndex) Then Return False
                If Not ValidateMMYY(Mid(ef, 7, 2), Mid(ef, 10, 2), RowIndex) Then Return False
                ' This must run after both ValidateMMYY calls. They reject months outside 1-12, so
                ' the New Date calls in ValidateFromTo only get valid months.
                If Not ValidateFromTo(ef, RowIndex) Then Return False

                If isZeroDate(R("EffDate").ToString) Then
                    MsgBox("Row " & RowIndex.ToString & ": Effective Date is required",
                           MsgBoxStyle.Exclamation)
                    Return False
                End If

                If Not IsNumeric(R("ApptID").ToString) Then
                    MsgBox("Row " & RowIndex.ToString & ": Appointment ID is required",
                           MsgBoxStyle.Exclamation)
                    Return False
                End If

                Try
                    ' A date that CDate can't parse raises an exception, which is swallowed, so
                    ' the order check is skipped for that row.
                    If Not isZeroDate(R("EffDate").ToString) AndAlso Not isZeroDate(R("LastDate").ToString) Then
                        If CDate(R("LastDate").ToString) < CDate(R("EffDate").ToString) Then
                            MsgBox("Row " & RowIndex.ToString & ": Last Date of Service cannot be earlier than Effective Date",
                                   MsgBoxStyle.Exclamation)
                            Return False
                        End If
                    End If
                Catch ex As Exception

                End Try

                ' When Rate is DBNull or not numeric, tdbl stays 0. The rate then counts as not
                ' entered in the two checks below.
                Dim tdbl As Double = 0
                Try
                    tdbl = CDbl(R("Rate"))
                Catch ex As Exception

                End Try

                ' Rate and Rate Type must be both present or both absent.
                If tdbl <> 0 AndAlso (R("RateType").ToString.Trim = "") Then
                    MsgBox("Row " & RowIndex.ToString & ": Rate Type is required if Rate is entered",
                           MsgBoxStyle.Exclamation)
                    Return False
                End If

                If tdbl = 0 AndAlso R("RateType").ToString.Trim <> "" Then
                    MsgBox("Row " & RowIndex.ToString & ": Rate is required if Rate Type is entered",
                           MsgBoxStyle.Exclamation)
                    Return False
                End If

                ' A blank coverage code is allowed. Only a non-blank one must be numeric.
                If R("CovCode").ToString.Trim <> "" AndAlso Not IsNumeric(R("CovCode").ToString.Trim) Then
                    MsgBox("Row " & RowIndex.ToString & ": Coverage Code must conatin only digits",
                           MsgBoxStyle.Exclamation)
                    Return False
                End If
            Next
        End If

        DisplayStatus("")
        Return True

    End Function

    Private Function ValidateFromTo(ByVal Value As String, ByVal row As Integer) As Boolean

        If IsNumeric(Mid(Value, 1, 2)) AndAlso
            IsNumeric(Mid(Value, 4, 2)) AndAlso
            IsNumeric(Mid(Value, 7, 2)) AndAlso
            IsNumeric(Mid(Value, 10, 2)) Then

            ' Both ends use day 1, so only month and year are compared. If any part is not
            ' numeric, no comparison is made and True is returned, leaving presence checks to
            ' ValidateMMYY.
            Dim fControl As New Date(CInt(getFullYear(Mid(Value, 4, 2))), CInt(Mid(Value, 1, 2)), 1)
            Dim fContrCheck As New Date(CInt(getFullYear(Mid(Value, 10, 2))), CInt(Mid(Value, 7, 2)), 1)

            If fContrCheck < fControl Then
                MsgBox("Row " & row & ": Effective Period To must not be earlier than Effective Period From", MsgBoxStyle.Exclamation)
                Return False
            Else
                Return True
            End If
        Else
            Return True

        End If
    End Function

    ''' <summary>
    ''' A month without a year, or a year without a month, fails. Both blank passes.
    ''' </summary>
    Private Function ValidateMMYY(ByVal txtMM As String,
                                  ByVal txtYY As String,
                                  ByVal row As Integer) As Boolean

        If IsNumeric(txtMM) Then
            If CInt(txtMM) < 1 OrElse CInt(txtMM) > 12 Then
                MsgBox("Row " & row & ": Enter a valid reporting month in the range of 1-12", MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        If IsNumeric(txtMM) AndAlso Not IsNumeric(txtYY) Then
            MsgBox("Row " & row & ": Effective Period Month and Year " &
                            "must both be entered if either is entered", MsgBoxStyle.Exclamation)
            Return False
        ElseIf Not IsNumeric(txtMM) AndAlso IsNumeric(txtYY) Then
            MsgBox("Row " & row & ": Effective Period Month and Year " &
                            "must both be entered if either is entered", MsgBoxStyle.Exclamation)
            Return False

        End If

        Return True

    End Function

#End Region

#Region "Data Saving Function(s)"

    Public Function SaveData(Optional ByVal data As Object = Nothing) As Boolean

        Dim numRetRecs As Integer
        Dim NumAppRecs As Integer

        DisplayStatus("")
        Try
            ' Focus moves off the control being edited before any values are read, so that
            ' control's pending edit is not left uncommitted.
            qtxtActLName.Focus()
        Catch ex As Exception

        End Try

        ' This runs before ValidateData, which reads _XferRecord.
        PopXferRecord()
        ' EndEdit comes before AcceptChanges so a cell still being edited is part of the table.
        ' AcceptChanges removes rows marked Deleted and sets the rest to Unchanged.
        grdRetMaster.EndEdit()
        _RetMasterDataTable.AcceptChanges()
        DataTableForceChangedRowsToUpdate(_RetMasterDataTable)

        grdDetails.EndEdit()
        _AppIDDataTable.AcceptChanges()
        DataTableForceChangedRowsToUpdate(_AppIDDataTable)


        ' Validation runs only after both grids are committed, so it sees the values just typed.
        If Not ValidateData(data) Then
            Return False
        End If

        If RetirementMasterDirty() Then
            Dim dist As String = ZeroPad(_CurrentEmployee.District, 3)
            Dim ssn As String = _CurrentEmployee.SSN

            'Need to intercept for update process checking 
            'Otherwise the rows remain highlighted even though
            'they have been updated. 

            'Now disconnect handler so purposeful events lke loading and unloading grid don't activate it. 
            RemoveHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
            'Reconnect handler
            AddHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
            ' The RemoveHandler/AddHandler pair above keeps exactly one FinishedUpdating
            ' subscription, however many times Save runs. Removing a handler that is not attached
            ' does nothing.
            _RetMaster.Update(EntryPoint._MySocketProxy, dist, ssn, _XferRecord)
        End If

        If RetirementMasterMyCalPERSDirty() Then
            Try
                LoadDetailsTable()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                Return False
            End Try

            If Not _Details Is Nothing Then
                Dim detail As DMasterPERS

                For Each detail In _Details
                    ' Only non-Nothing entries with an SSN are counted. The count is sent together
                    ' with the full array.
                    If Not detail Is Nothing AndAlso Not detail.Value.RmpSsn Is Nothing Then
                        numRetRecs += 1
                    End If
                Next
            End If

            Dim result As Boolean = UpdateDMasterPERSs(EntryPoint._MySocketProxy, _CurrentEmployee.SSN, numRetRecs, _Details)
            ' On failure the method returns before the PERS ID and appointment saves. The
            ' retirement master update sent above stays sent.
            _IsSaved = result
            If result Then
                'Restore the _updatetype fields to blank
                If Not _Details Is Nothing Then
                    For pdx As Integer = 0 To _Details.Length - 1
                        ' Update types are reset to a single space only after a successful update.
                        If Not _Details(pdx) Is Nothing AndAlso _Details(pdx).UpdateType <> " " Then
                            _Details(pdx).UpdateType = " "
                        End If
                    Next
                End If

            Else
                Return False
            End If
        End If

        If PERSIDDirty() Then
            Dim Tx As DPERSIDXREF = New DPERSIDXREF()
            Dim t As TELTANORSystem.Databases.RETSYS.D_PERS_ID_XREF = New TELTANORSystem.Databases.RETSYS.D_PERS_ID_XREF("")
            t.PxrfSsn0 = "0"
            t.PxrfSsn = CurrentEmployee.SSN
            t.PxrfPersId = qtbId.Text
            t.PxrfAuditId = Space(4)
            t.PxrfAuditDate = Nothing
            t.PxrfAuditTime = 0
            Tx.Value = t

            If Not UpdateDPERSIDXREF(EntryPoint._MySocketProxy,
                                 CurrentEmployee.SSN, Tx) Then
                MsgBox(_UpdateDPERSIDXREFResultErrorMsg, MsgBoxStyle.Exclamation)
                Return False
            End If
        End If

        If AppointmentIDDirty() Then
            Try
                LoadAppointmentTable()
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                Return False
            End Try
            If Not _CurrentPAs Is Nothing Then
                Dim detail As DPERSAPPT

                For Each detail In _CurrentPAs
                    If Not detail Is Nothing AndAlso Not detail.Value.RpaSsn Is Nothing Then
                        NumAppRecs += 1
                    End If
                Next
            End If
            Dim result As Boolean = UpdateDPERSAPPT(EntryPoint._MySocketProxy, _CurrentAppIDDist,
                                                    CurrentEmployee.SSN, NumAppRecs,
                                                    _CurrentPAs)
            If result Then
                DisplayStatus("Save succeeded")
            Else
                DisplayStatus(_UpdateDPERSAPPTResultErrorMsg)
                MessageBox.Show(_UpdateDPERSAPPTResultErrorMsg, _
                    "Save", _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error)
                Return False
            End If
        End If

        DisplayStatus("Record was successfully updated.")
        ' With _SaveClose set, the form closes. Otherwise the name fields are cleared and the data
        ' reloaded.
        If _SaveClose Then
            CloseForm(Nothing)
        Else
            qtxtActLName.Clear()
            qtxtActFName.Clear()
            qtxtActMidInit.Clear()
            qtxtRetireName.Clear()

            Try
                qtxtActLName.Focus()
            Catch ex As Exception

            End Try

            GetData()
        End If

        Return True

    End Function

#End Region

#Region "Close Form Function Calls"

    Public Sub CloseForm(ByVal caller As Object)
        'If any special closing validations, put them here. Otherwise, just unload
        _CloseCaller = caller
        Me.Close()
    End Sub

#End Region

#Region "Status Strip & Manager Function Call and Declarations"

    Public Sub DisplayMode()
        If Not _SSManager Is Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If
    End Sub

    Public Sub DisplayData()
        'Put the current record data in the display
        LoadEmpFields()
        GetRetMaster()

        GetData()
        PopulateAvailableNames()
        EnableDisableFields()

    End Sub

#End Region

    Public Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If

        Catch ex As Exception

        End Try

        Try

            ' Logging above still happens when there is no status strip manager.
            If _SSManager Is Nothing Then Return
            _SSManager.setStatusMessage(message)
        Catch ex As Exception

        End Try

    End Sub

#Region "Appointment Info Functions"

    Public Sub GetRetirementMasterMyCalPERS()
        Try
            Dim ssn As String = _CurrentEmployee.SSN
            grdRetMaster.ClearGrid()
            ' State is reset before the fetch. If the fetch or table setup throws, the error
            ' message is shown and the grid stays cleared.
            _RetMasterDirty = False
            _Details = Nothing

            _Details = GetDMasterPERSs(EntryPoint._MySocketProxy, ssn)
            ' Sorting happens before the table is built, so grid rows follow the sorted order.
            SortDetails(_Details)

            SetupDataSetForRetMasterRecords(_Details)

            ' A new BindingSource is created on every load and bound to the freshly built table.
            _RetMasterBindingSource = New BindingSource
            _RetMasterBindingSource.DataSource = _RetMasterDataTable

            grdRetMaster.DataSource = _RetMasterBindingSource
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub GetPERSID()
        Dim px As TELTANORSystem.Databases.RETSYS.D_PERS_ID_XREF
        ' With no SSN, nothing is fetched and the fields keep their previous values.
        If CurrentEmployee.SSN Is Nothing Then Return
        _CurrentPXRF = Nothing
        _CurrentPXRF = GetDPERSIDXREF(EntryPoint._MySocketProxy, CurrentEmployee.SSN)
        px = _CurrentPXRF.Value
        qtbId.Text = px.PxrfPersId
        qtbAuditID.Text = px.PxrfAuditId
        qtbAuditDate.Text = _CurrentPXRF.PXRF_AUDIT_DATE_AS_QSSDATESTRING
        qtbAuditTime.Text = _CurrentPXRF.PXRF_AUDIT_TIME_AS_TIMESTRING
        px = Nothing

    End Sub


#End Region
#Region "Added Help/Required Functions"
    ''' <summary>
    ''' Gets the required fields for determining which fields will be validated for data input completeness
    ''' before processing.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function GetRequiredFields() As Control()

        ' ctls stays Nothing when no control qualifies, so callers get Nothing rather than an
        ' empty array.
        Dim ctls() As Control = Nothing
        Dim idx As Integer
        For Each ctl As Control In GroupBox1.Controls
            If Not ctl.Tag Is Nothing AndAlso Not ctl.GetType() Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) AndAlso ctl.Visible = True Then
                ' A control qualifies only if it is visible, is not a label, and has a String tag
                ' equal to "R" after trimming.
                If ctl.Tag.GetType Is GetType(String) AndAlso Trim(CStr(ctl.Tag)) = "R" Then
                    ReDim Preserve ctls(idx)
                    ctls(idx) = ctl
                    idx += 1
                End If
            End If
        Next

        Return ctls
    End Function

    ''' <summary>
    ''' This function takes an integer index into the EmployeePoolArray collection and
    ''' returns the EMP_DATA structure for that element.
    ''' </summary>
    ''' <param name="IDX">Index of item to provide EMP_DATA structure for.</param>
    ''' <returns>EMP_DATA structure if a valid index is passed, nothing if an exception occurs.</returns>
    ''' <remarks>This function is called when navigating the employee pool array.
    ''' </remarks>
    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        Dim e As New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)
        Return e.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function

    ''' <summary>
    ''' Shows the first employee in the filtered set. If data changes occur while
    ''' positioned on another row, the uer is asked if they wish to save the data,
    ''' and if they do, the program attempts to save it before proceeding. If the user
    ''' chooses not to save, the changes are lost
    ''' </summary>
    ''' <remarks>This function will likely need modification to work with different 
    ''' data access strategies</remarks>
    Private Sub ShowFirstEmployee()
        Try
            Dim dx As DialogResult
            ' Save is offered only outside READ_ONLY mode and only when there are unsaved changes. Cancel
            ' stops, a failed save stops, and No discards the changes.
            If Mode <> DATA_FORM_MODE.READ_ONLY AndAlso (IsDirty()) Then
                dx = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", _
                                     "Save Dialog", _
                                     MessageBoxButtons.YesNoCancel, _
                                     MessageBoxIcon.Question, _
                                     MessageBoxDefaultButton.Button1)
                If dx = Windows.Forms.DialogResult.Cancel Then Return
                If dx = DialogResult.Yes Then
                    If Not SaveData(Nothing) Then 'if save fails, don't continue
                        Exit Sub                   'code may need to be added to handle particular failures, but
                    End If                         'if ID fields are on form, likely not an issue
                End If
            End If
            Dim IDX As Integer = -1
            Dim recidx As Integer = -1
            If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
                Try
                    ' If the lookup throws, IDX stays -1 and the method returns.
                    IDX = Array.IndexOf(Of Employee)(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
                Catch ex As Exception

                End Try
                ' The method returns when the employee is not in the pool, or is already the first
                ' one, so nothing is reloaded.
                If IDX < 0 Then Return
                If IDX = 0 Then Return
                recidx = 0
            Else
                Return
            End If
            If recidx >= 0 Then
                CurrentEmployee = EDFromEmployeePoolArray(recidx)
                DisplayData()
            End If
        Catch ex As Exception
            'throw away exceptions on form clear
        End Try
    End Sub

#End Region

End Class
