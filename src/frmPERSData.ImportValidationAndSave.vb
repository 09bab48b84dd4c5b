' Handles editing, importing, validating and saving of PERS transactions in the form's grid.
' Choosing a month reloads the month-ID list, and choosing a month ID fetches control data and
' runs the search again. BulkImport maps each visible non-audit grid column to an import slot,
' then copies each imported row into a new grid row. ValidateData checks one D_PERS_TRANS record,
' reports every problem it finds and names the first failing field. SaveData commits the grid
' edit, gathers records through GetSaveData, sends them in one call or in batches of 35, and on
' success clears _IsDirty and searches again.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Friend Class frmPERSData
    Inherits System.Windows.Forms.Form

#Region "Menu Item Clicks"

    ''' <summary>
    ''' Blanks the cells from colPersCoverageCode through colWrNo2 (inclusive, by column index) in
    ''' either the current row or every selected row. Rows whose D_PERS_TRANS Tag reads "Original"
    ''' are left alone.
    ''' </summary>
    Private Sub tsmClearRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClearRow.Click, tsbClearRow.Click
        Dim idx As Integer

        With qgRetTrans
            If Me.qgRetTrans.CurrentRow Is Nothing = True Then
                GoTo CleanUpAndExit
            End If
            idx = qgRetTrans.CurrentRow.Index
            ' Each grid row's Tag holds its D_PERS_TRANS record. That record's own Tag of
            ' "Original" protects the row from clearing.
            Dim transData =
                CType(qgRetTrans.CurrentRow.Tag, TELTANORSystem.Databases.RETSYS.D_PERS_TRANS)
            ' When no whole rows are selected, only the current row is cleared, through
            ' SetCellValue.
            If qgRetTrans.SelectedRows.Count = 0 Then

                If transData.Tag.ToString = "Original" Then GoTo CleanUpAndExit

                ' The loop clears whatever columns sit between these two indexes in the column
                ' collection. Reordering that collection changes which cells are blanked.
                For c As Integer = .Columns("colPersCoverageCode").Index To .Columns("colWrNo2").Index
                    .SetCellValue(c, idx, "")
                Next
            Else
                ' In this branch cells are written directly through Value. The first "Original"
                ' row met ends the whole handler: rows enumerated before it stay cleared and rows
                ' after it are not touched.
                For Each r As DataGridViewRow In qgRetTrans.SelectedRows
                    transData = r.Tag
                    If transData.Tag.ToString = "Original" Then Exit Sub
                    For c As Integer = .Columns("colPersCoverageCode").Index To .Columns("colWrNo2").Index
                        r.Cells(c).Value = ""
                    Next
                Next
            End If
        End With


CleanUpAndExit:
        Exit Sub

    End Sub
#End Region


#Region "Selected Index changed events"
    ''' <summary>
    ''' Keeps the month-ID choice by position. The current index, or 0 when nothing is selected, is
    ''' reapplied after the list is reloaded for the newly chosen month. Any exception, such as the
    ''' saved index not existing in the new list, is swallowed and the combo stays as the reload
    ''' left it.
    ''' </summary>
    Private Sub qcboMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonth.SelectedIndexChanged
        Dim lIDX As Integer
        Try
            lIDX = qcboMonthID.SelectedIndex

            If lIDX < 0 Then lIDX = 0
            LoadPERSMonthIDCombo(qcboMonthID, qcboMonth.SelectedIndex)
            ' Changing the index here can raise qcboMonthID_SelectedIndexChanged, which loads
            ' control data and searches.
            qcboMonthID.SelectedIndex = lIDX

        Catch ex As Exception
        End Try
    End Sub

    Private Sub qcboMonthID_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcboMonthID.SelectedIndexChanged
        ' Suppressed while defaults are loading, so combo changes made by code do not start a
        ' search.
        If _LoadingDefaults = True Then Return

        If qcboMonthID.SelectedIndex < 0 Then Exit Sub
        ' A non-numeric year stops the handler. A shorter numeric year, such as two digits, is
        ' expanded with getFullYear and written back to the box before use.
        If IsNumeric(qtxtYear.Text) = False Then Exit Sub
        If qtxtYear.Text.Length < 4 Then
            qtxtYear.Text = getFullYear(qtxtYear.Text)
        End If

        ' Order matters: the control record is fetched first, then its status is shown, then the
        ' search runs.
        GetMTRANSCTL()
        ShowMTRANSCTLStatus()
        Search()
    End Sub

#End Region

    Private Sub BulkImport()
        Dim vColumnCount As Integer = 0


        With qgRetTrans

            ' The first pass counts the import columns. The second pass must use the same filter
            ' (visible and not one of the three audit columns) so that slots 0 to count-1 line up
            ' with ImportColumns.
            For i As Integer = 0 To qgRetTrans.ColumnCount - 1

                Select Case qgRetTrans.Columns(i).Name
                    Case "colAuditDate", "colAuditTime", "colAuditID"
                    Case Else
                        If qgRetTrans.Columns(i).Visible = True Then
                            vColumnCount += 1
                        End If
                End Select
            Next

            .ImportProcessEveryAcctLine = True
            .ImportColumns = vColumnCount

            ' Any failure while describing columns, such as a failed column cast, is swallowed.
            ' The import still runs with whatever slots were set.
            Try

                Dim colIndex As Integer = -1
                For i As Integer = 0 To qgRetTrans.ColumnCount - 1

                    Select Case qgRetTrans.Columns(i).Name
                        Case "colAuditDate", "colAuditTime", "colAuditID"
                        Case Else
                            If qgRetTrans.Columns(i).Visible = True Then
                                colIndex += 1

                                ' Text columns use their MaxInputLength, date-picker and combo
                                ' columns use 200, and check-box columns use 5. Every column is
                                ' imported as a string. A visible column of any other cell type
                                ' still uses up a slot but gets no definition.
                                Select Case qgRetTrans.Columns(i).CellType.Name
                                    Case "DataGridViewTextBoxCell"
                                        Dim tempColumn As DataGridViewTextBoxColumn = qgRetTrans.Columns(i)
                                        .ImportColumnDataName(colIndex) = tempColumn.Name.ToString
                                        .ImportColumnMaxLen(colIndex) = tempColumn.MaxInputLength
                                        .ImportColumnType(colIndex) = TELTANORGridNET.ColumnImportType.cImportString
                                        .ImportColumnHeader(colIndex) = tempColumn.HeaderText.ToString

                                    Case "TELTANORDateTimePicker2Cell"

                                        Dim tempColumn As TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2Column = qgRetTrans.Columns(i)
                                        .ImportColumnDataName(colIndex) = tempColumn.Name.ToString
                                        .ImportColumnMaxLen(colIndex) = 200
                                        .ImportColumnType(colIndex) = TELTANORGridNET.ColumnImportType.cImportString
                                        .ImportColumnHeader(colIndex) = tempColumn.HeaderText.ToString
                                    Case "DataGridViewCheckBoxCell"
                                        Dim tempColumn As DataGridViewCheckBoxColumn = qgRetTrans.Columns(i)
                                        .ImportColumnDataName(colIndex) = tempColumn.Name.ToString
                                        .ImportColumnMaxLen(colIndex) = 5
                                        .ImportColumnType(colIndex) = TELTANORGridNET.ColumnImportType.cImportString
                                        .ImportColumnHeader(colIndex) = tempColumn.HeaderText.ToString
                                    Case "DataGridViewComboBoxCell"
                                        Dim tempColumn As DataGridViewComboBoxColumn = qgRetTrans.Columns(i)
                                        .ImportColumnDataName(colIndex) = tempColumn.Name.ToString
                                        .ImportColumnMaxLen(colIndex) = 200
                                        .ImportColumnType(colIndex) = TELTANORGridNET.ColumnImportType.cImportString
                                        .ImportColumnHeader(colIndex) = tempColumn.HeaderText.ToString
                                End Select

                            End If
                    End Select
                Next


            Catch ex As Exception

            End Try


            ' Rows are added only if the user import reports success; each imported row i becomes
            ' one new grid row.
            If qgRetTrans.ImportUserData() = True Then

                For i As Integer = 0 To qgRetTrans.ImportRows - 1

                    qgRetTrans.AddRow()

                    ' Assumes the grid keeps a trailing new-entry row, so the row AddRow just
                    ' created is second from last.
                    Dim NewRowIndex As Integer = qgRetTrans.RowCount - 2

                    ' InitNewRow runs before the imported values are written. Whatever it puts in
                    ' hidden or audit columns stays, while visible columns are overwritten below.
                    InitNewRow(NewRowIndex)

                    For j2 As Integer = 0 To qgRetTrans.ColumnCount - 1

                        Select Case qgRetTrans.Columns(j2).Name
                            Case "colAuditDate", "colAuditTime", "colAuditID"
                            Case Else
                                If qgRetTrans.Columns(j2).Visible = True Then

                                    Select Case qgRetTrans.Columns(j2).Name
                                        ' Status is forced to "new" whatever the file held;
                                        ' ValidateData accepts "new" in any letter case.
                                        Case "colStatus"
                                            qgRetTrans.SetCellValue(j2, NewRowIndex, "new")

                                        Case "colExtValidFlag"
                                            ' Only Y or TRUE, trimmed and in any case, count as
                                            ' set. For example, "y " gives "True", while "1" or a
                                            ' blank gives "False".
                                            Dim temp As String = qgRetTrans.ImportGetCellData(i, qgRetTrans.Columns(j2).Name)
                                            If temp.ToUpper.Trim = "Y" OrElse temp.ToUpper.Trim = "TRUE" Then

                                                qgRetTrans.SetCellValue(j2, NewRowIndex, "True")
                                            Else
                                                qgRetTrans.SetCellValue(j2, NewRowIndex, "False")
                                            End If
                                        Case Else

                                            ' A failed write of one cell is ignored, so the rest
                                            ' of the row and the import carry on.
                                            Try

                                                qgRetTrans.SetCellValue(j2, NewRowIndex, qgRetTrans.ImportGetCellData(i, qgRetTrans.Columns(j2).Name))

                                            Catch ex As Exception

                                            End Try

                                    End Select
                                End If
                        End Select
                    Next j2
                Next i

            End If

        End With
    End Sub


    ''' <summary>
    ''' Turns user text into a short-date string, or "" when it cannot. Text containing a slash is
    ''' parsed with IsDate and CDate. Six characters are read as MMDDYY, with the year taken from
    ''' getFullYear. Eight are read as MMDDYYYY, so "03152024" becomes 15 March 2024. Any other
    ''' length gives "".
    ''' </summary>
    Private Function CovertValueToDate(ByVal pString As String) As String
        If InStr(pString, "/") > 0 Then
            Try
                If IsDate(pString) = True Then

                    ' The "d" format follows the current culture's short-date pattern.
                    Return CDate(pString).ToString("d")
                Else
                    Return ""
                End If
            Catch ex As Exception
                Return ""
            End Try
        End If
        If pString.Length = 6 Then

            Dim tDate As Date = Nothing
            Try
                ' The substrings are converted to Integer implicitly. A non-digit or out-of-range
                ' part throws, and the method returns "".
                tDate = New DateTime(getFullYear(pString.Substring(4, 2)), pString.Substring(0, 2), pString.Substring(2, 2))
            Catch ex As Exception
                Return ""
            End Try
            Return tDate.ToString("d")
        End If
        If pString.Length = 8 Then
            Dim tDate As Date = Nothing
            Try
                tDate = New DateTime(pString.Substring(4, 4), pString.Substring(0, 2), pString.Substring(2, 2))
            Catch ex As Exception
                Return ""
            End Try
            Return tDate.ToString("d")
        End If
        Return ""
    End Function
    ''' <summary>
    ''' Checks one transaction record without stopping at the first problem. Each failed rule
    ''' appends its message to MsgOut, and FieldName keeps the first failing field. The status check
    ''' sets FieldName unconditionally because it runs first. The result is True only when no
    ''' message was added.
    ''' </summary>
    Function ValidateData(ByVal dpt As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS, ByRef MsgOut As String,
                          ByRef FieldName As String) As Boolean

        MsgOut = ""
        FieldName = ""
        ' Status is trimmed and compared case-sensitively against A, I, X1, X2 and X3. Only "new"
        ' is compared without regard to case, which matches the value BulkImport writes.
        If String.IsNullOrEmpty(Trim(dpt.DptStatus)) OrElse BlankStringValue(dpt.DptStatus) = True _
            OrElse (Trim(dpt.DptStatus) <> "A" AndAlso Trim(dpt.DptStatus) <> "I" AndAlso Trim(dpt.DptStatus) <> "X1" AndAlso Trim(dpt.DptStatus) <> "X2" _
            AndAlso Trim(dpt.DptStatus) <> "X3" _
            AndAlso Trim(dpt.DptStatus).ToLower <> "new") Then
            MsgOut &= "Status must be A, X1, X2, X3, or I.  "
            FieldName = "DptStatus"
        End If
        If IsNumeric(dpt.DptPersCoverageCode) = False Then
            MsgOut &= "Coverage code is always required.  "
            If FieldName = "" Then FieldName = "DptPersCoverageCode"
        End If
        ' The limits are exclusive at both ends for units, gross, contribution, survivor and paid
        ' amounts. For example, 99999.99 passes, while 100000 and -100000 fail.
        If dpt.DptUnits <= -100000 Or dpt.DptUnits >= 100000 Then
            MsgOut &= "Units out of range.  "
            If FieldName = "" Then FieldName = "DptUnits"
        End If
        ' Pay rate and contribution rate may be zero but not negative, and the contribution rate
        ' must stay below 100.
        If dpt.DptRetBaseSalary < 0 Or dpt.DptRetBaseSalary >= 100000 Then
            MsgOut &= "Pay Rate out of range.  "
            If FieldName = "" Then FieldName = "DptRetBaseSalary"
        End If

        If IsNumeric(dpt.DptRetPayCode) = False Then
            MsgOut &= "Pay code is required.  "
            If FieldName = "" Then FieldName = "DptRetPayCode"
        End If


        If dpt.DptRetGross <= -100000 Or dpt.DptRetGross >= 100000 Then
            MsgOut &= "Pay Earnings out of range.  "
            If FieldName = "" Then FieldName = "DptRetGross"
        End If

        If dpt.DptRetRate < 0 Or dpt.DptRetRate >= 100 Then
            MsgOut &= "Contributions Rate is out of range.  "
            If FieldName = "" Then FieldName = "DptRetRate"
        End If

        If IsNumeric(dpt.DptRetContCode) = False Then
            MsgOut &= "Contributions code is required.  "
            If FieldName = "" Then FieldName = "DptRetContCode"
        End If


        Dim isTrue As Boolean

        isTrue = True


        ' Comparing with isTrue just tests the condition. If contribution amount, rate and
        ' employer amount are all zero, nothing is checked here. Otherwise only the first matching
        ' rule is reported: amount 50, rate 0 and employer amount 20 give the rate message but not
        ' the both-amounts message.
        If isTrue = ((dpt.DptRetContAmt = 0 And dpt.DptRetRate = 0) And dpt.DptBoContAmt = 0) Then
        Else
            If isTrue = ((dpt.DptRetContAmt <> 0) And (dpt.DptRetRate = 0)) Then
                MsgOut &= "Contribution rate is required if contribution amount is supplied.  "
                If FieldName = "" Then FieldName = "DptRetRate"
            Else
                If isTrue = ((dpt.DptRetContAmt <> 0) And (dpt.DptBoContAmt <> 0)) Then
                    MsgOut &= "Either Contribution amount OR employer amount can be supplied, but not both.  "
                    If FieldName = "" Then FieldName = "DptRetContAmt"
                End If
            End If
        End If


        If dpt.DptRetContAmt <= -100000 Or dpt.DptRetContAmt >= 100000 Then
            MsgOut &= "Contributions Amount out of range.  "
            If FieldName = "" Then FieldName = "DptRetContAmt"
        End If


        If dpt.DptSurvBen <= -100000 Or dpt.DptSurvBen >= 100000 Then
            MsgOut &= "Survivor Benefit is out of range.  "
            If FieldName = "" Then FieldName = "DptSurvBen"
        End If

        If IsNumeric(dpt.DptBoContCode) = False Then
            MsgOut &= "Employer Code is required.  "
            If FieldName = "" Then FieldName = "DptBoContCode"
        End If

        If dpt.DptBoContAmt <= -100000 Or dpt.DptBoContAmt >= 100000 Then
            MsgOut &= "Paid Amount out of range.  "
            If FieldName = "" Then FieldName = "DptBoContAmt"
        End If


        If IsNumeric(dpt.DptWorkSched) = False Then
            MsgOut &= "Work Schedule is required.  "
            If FieldName = "" Then FieldName = "DptWorkSched"
        End If


        If IsNumeric(dpt.DptServYear) = False Then
            MsgOut &= "Service year is required.  "
            If FieldName = "" Then FieldName = "DptServYear"
        Else
            ' A numeric service year that starts with "00", such as "0025", is rejected.
            If Mid(dpt.DptServYear, 1, 2) = "00" Then
                MsgOut &= "Invalid Service year.  "
                If FieldName = "" Then FieldName = "DptServYear"
            End If
        End If

        If IsNumeric(dpt.DptServMonth) = False Then
            MsgOut &= "Service Month is required.  "
            If FieldName = "" Then FieldName = "DptServMonth"
        Else
            ' The month must be from 1 to 12.
            If CInt(dpt.DptServMonth) < 1 OrElse CInt(dpt.DptServMonth) > 12 Then
                MsgOut &= "Service Month is out of range.  "
                If FieldName = "" Then FieldName = "DptServMonth"
            End If
        End If

        ' The dates are compared only when both are set, so a single missing date is not an error.
        If isZeroDate(dpt.DptServBegDate) = False AndAlso isZeroDate(dpt.DptServEndDate) = False Then
            If dpt.DptServBegDate > dpt.DptServEndDate Then
                MsgOut &= "The service end date cannot be before the service begin date."
                If FieldName = "" Then FieldName = "DptServBegDate"
            End If
        End If
        If IsNumeric(dpt.DptWrNo) = False Then
            MsgOut &= "Warrant # is required.  "
            If FieldName = "" Then FieldName = "DptWrNo"
        End If

        ' The checks below apply only to records whose DptExtValidFlag is "**". This block runs
        ' when the server data type is QDBI.
        If _MySocketProxy.ServerDataType.Trim = "QDBI" Then

            Try

                If dpt.DptExtValidFlag = "**" Then
                    If dpt.DptPuContAmt > dpt.DptBoContAmt Then
                        MsgOut = MsgOut & "The Pre-tax Contrib Amt cannot be greater than the Pre-tax+BO Contrib Amt"
                        If FieldName = "" Then FieldName = "DptPuContAmt"
                    End If

                    If dpt.DptApptId.Trim <> "" Then
                        Dim ValidAppt As Boolean = False
                        Try
                            ' The Appt Id must equal, after trimming, the RpaApptId of some
                            ' non-Nothing entry in _CurrentPAs. If the scan throws, any match
                            ' found before the error still counts.
                            For i As Integer = 0 To UBound(_CurrentPAs)
                                If IsNothing(_CurrentPAs(i)) = False Then
                                    If _CurrentPAs(i).Value.RpaApptId.Trim = dpt.DptApptId.Trim Then
                                        ValidAppt = True
                                    End If
                                End If
                            Next
                        Catch ex As Exception

                        End Try
                        If ValidAppt = False Then
                            MsgOut = MsgOut & "The Appt Id entered is not on file."
                            If FieldName = "" Then FieldName = "DptApptId"
                        End If

                    End If
                End If

            Catch ex As Exception

            End Try

        End If

        ' Same rules as the QDBI block, run when the USERSEC_DPTRECVH control is enabled.
        If USERSEC_DPTRECVH.Enabled = True Then

            Try


                If dpt.DptExtValidFlag = "**" Then
                    If dpt.DptPuContAmt > dpt.DptBoContAmt Then
                        MsgOut = MsgOut & "The Pre-tax Contrib Amt cannot be greater than the Pre-tax+BO Contrib Amt"
                        If FieldName = "" Then FieldName = "DptPuContAmt"
                    End If

                    If dpt.DptApptId.Trim <> "" Then
                        Dim ValidAppt As Boolean = False
                        Try
                            For i As Integer = 0 To UBound(_CurrentPAs)
                                If IsNothing(_CurrentPAs(i)) = False Then
                                    If _CurrentPAs(i).Value.RpaApptId.Trim = dpt.DptApptId.Trim Then
                                        ValidAppt = True
                                    End If
                                End If
                            Next
                        Catch ex As Exception

                        End Try
                        If ValidAppt = False Then
                            MsgOut = MsgOut & "The Appt Id entered is not on file."
                            If FieldName = "" Then FieldName = "DptApptId"
                        End If

                    End If
                End If

            Catch ex As Exception

            End Try
        End If


        Return MsgOut = ""

    End Function

    ''' <summary>
    ''' Sends the grid's pending transactions to the server. EndEdit commits any cell still being
    ''' edited before GetSaveData runs. Nothing is sent if GetSaveData returns False.
    ''' </summary>
    Public Sub SaveData(ByVal data As Object)

        Dim retVal As Boolean

        qgRetTrans.EndEdit()

        If GetSaveData() = True Then

            Dim remaining As Integer
            Dim srcIndex As Integer
            Dim chunk() As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS

            Try


                Dim pt As New PERSTrans.PERSTransUpdateParms
                ' More than 35 records are sent in batches of 35, with a smaller final batch. For
                ' example, 80 records go as 35, 35 and 10. Exactly 35 or fewer go in a single
                ' call.
                If _tempPERSTransData.Length > 35 Then


                    remaining = _tempPERSTransData.Length
                    Do While remaining > 0

                        If remaining >= 35 Then
                            ReDim chunk(34)
                            remaining -= 35
                        Else
                            ReDim chunk(remaining - 1)
                            remaining = 0
                        End If

                        For i As Integer = 0 To chunk.Length - 1
                            chunk(i) = _tempPERSTransData(srcIndex)
                            srcIndex += 1
                        Next

                        ' Every batch carries the same district, SSN, month and year; only
                        ' RecCount and the records change.
                        pt.District = _CurrentEmployee.District
                        pt.EmployeeSSN = _CurrentEmployee.SSN
                        pt.ReportingPeriodMonthMM = Me.Month
                        pt.ReportingPeriodYearYYYY = qtxtYear.Text
                        pt.RecCount = chunk.Length


                        retVal = _PERSData.Update(_MySocketProxy, pt, chunk)
                        ' The first failed batch ends the loop and leaves retVal False.
                        If retVal = False Then Exit Do

                    Loop

                Else
                    pt.District = _CurrentEmployee.District
                    pt.EmployeeSSN = _CurrentEmployee.SSN
                    pt.ReportingPeriodMonthMM = Me.Month
                    pt.ReportingPeriodYearYYYY = qtxtYear.Text
                    pt.RecCount = _tempPERSTransData.Length

                    retVal = _PERSData.Update(_MySocketProxy, pt, _tempPERSTransData)

                End If


            Catch ex As Exception
                ' An error after a batch that succeeded must not leave retVal True. Batches sent
                ' before the error are not undone.
                retVal = False
                MessageBox.Show(ex.Message, "PERS Transactions Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' _IsSaved records the outcome, which is False whether the update failed quietly or
            ' threw.
            _IsSaved = retVal

            If retVal = True Then
                _IsDirty = False
                DisplayStatus("Update Succeeded")

                MessageBox.Show("Update Succeeded", "PERS Transactions Update", MessageBoxButtons.OK, MessageBoxIcon.Information)

                ' Reloads from the server so the grid shows what was saved.
                Search()
            Else
                DisplayStatus("Update Failed")
            End If
        End If
    End Sub

    Public Sub CloseForm(ByVal caller As Object)


        ' _CloseCaller is set before Close, so it already holds the caller while the form's
        ' closing events run.
        _CloseCaller = caller
        Me.Close()
    End Sub

    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

    Public Sub DisplayMode()
        ' The mode text is shown only when a manager is attached; otherwise nothing happens.
        If _SSManager Is Nothing = False Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the display in order: clears the grid, reloads master and employee data, makes the
    ''' grid editable, then initialises row 0, the first row left after clearing.
    ''' </summary>
    Public Sub DisplayData()

        Me.qgRetTrans.Rows.Clear()

        GetRetMaster()
        LoadEmpFields()

        qgRetTrans.Editable = True
        InitNewRow(0)
    End Sub


End Class
