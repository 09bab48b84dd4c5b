' Handles editing for two grids on the employee form, grdRetMaster (name rows backed by
' _RetMasterDataTable) and grdDetails (appointment rows backed by _AppIDDataTable), plus the
' form's toolbar, menu and key events. Adding or deleting rows changes the DataTables directly and
' sets _RetMasterDirty or _AppIDDirty, then calls EnableDisableFields. The _InitialLoad flag is
' shared state: while it is True, cell validation and the district combo's reload are skipped, and
' the add-row handlers raise it around their changes. Before saving, LoadDetailsTable and
' LoadAppointmentTable rebuild the _Details and _CurrentPAs arrays from whatever the tables hold
' at that moment.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Public Class frmPERSEmpInfo
    Inherits System.Windows.Forms.Form

#Region "Class Level Variables & Properties"

#End Region


    ''' <summary>
    ''' Normalizes a date typed in one of three shapes to the current culture's short date string,
    ''' or returns "" when it cannot be read. Text containing "/" goes to IsDate/CDate, a
    ''' 6-character value is read as MMDDYY, and an 8-character value as MMDDYYYY; any other length
    ''' gives "".
    ''' </summary>
    Private Function CovertValueToDate(ByVal pString As String) As String
        Dim retval As String

        ' Example: "12/31/1999" passes IsDate and is reformatted with the "d" pattern;
        ' "12/99/1999" fails IsDate and gives "".
        If InStr(pString, "/") > 0 Then
            Try
                If IsDate(pString) Then
                    retval = CDate(pString).ToString("d")
                Else
                    retval = ""
                End If
            Catch ex As Exception
                retval = ""
            End Try
        ElseIf pString.Length = 6 Then
            Dim AD As Date = Nothing
            Try
                ' MMDDYY layout: for "123199" month is "12", day is "31", and the year comes from
                ' passing "99" through getFullYear. An impossible month or day, such as "133199",
                ' makes the Date constructor throw, and the catch returns "".
                AD = New Date(CInt(getFullYear(pString.Substring(4, 2))), CInt(pString.Substring(0, 2)), CInt(pString.Substring(2, 2)))
            Catch ex As Exception
                retval = ""
                Return retval
            End Try

            retval = AD.ToString("d")

        ElseIf pString.Length = 8 Then
            Dim AD As Date = Nothing
            Try
                ' MMDDYYYY layout: "12311999" becomes New Date(1999, 12, 31). Non-digit characters
                ' make CInt throw, and the result is "".
                AD = New Date(CInt(pString.Substring(4, 4)), CInt(pString.Substring(0, 2)), CInt(pString.Substring(2, 2)))
            Catch ex As Exception
                retval = ""
                Return retval
            End Try

            retval = AD.ToString("d")
        Else
            retval = ""
        End If

        Return retval

    End Function

#Region "Event Handlers used by ALL instantiation of this form"
    ''' <summary>
    ''' Configures the grid's text editor each time a cell enters edit mode. Columns 0 and 1 take at
    ''' most two digits, and columns 2 to 5 take up to 30 characters as typed. Other columns, and
    ''' editors that are not TELTANORTextBox instances, are left unchanged. Errors are swallowed so
    ''' that a failure here does not stop the edit.
    ''' </summary>
    Private Sub grdRetMaster_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles grdRetMaster.EditingControlShowing
        Try
            Dim ctrl As Control = e.Control
            If ctrl.GetType Is GetType(TELTANORTextBoxEditingControl) Then

                Dim ecb As TELTANORTextBox = TryCast(ctrl, TELTANORTextBox)
                ' The control's type was checked above, but the TryCast can still give Nothing, so
                ' this guard keeps the With block from running on a null reference.
                If ecb Is Nothing Then

                    Return

                End If

                With ecb
                    Select Case grdRetMaster.GetCurrentColumn
                        Case 0, 1
                            .ContentSpec = TELTANORTextSpec.TELTANORNumericOnly
                            .MaxLength = 2

                        Case 2, 3, 4, 5
                            .ContentSpec = TELTANORTextSpec.TELTANORAsIs
                            .MaxLength = 30

                    End Select
                End With
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For the month (CEFFMM) and year (CEFFYY) columns, left-pads a non-blank entry to two digits,
    ''' so "7" is stored as "07". This matches the two-character RmpRepMonth and RmpRepYear fields
    ''' that LoadDetailsTable builds.
    ''' </summary>
    Private Sub grdRetMaster_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles grdRetMaster.CellValidating
        ' Skipped while rows are being added or loaded programmatically. The add-row handlers set
        ' _InitialLoad so that moving to the new row does not trigger this code.
        If _InitialLoad Then Exit Sub
        Try
            Dim editingControl As TELTANORTextBoxEditingControl
            ' EndEdit commits the pending edit before the editing control's text is read and
            ' written back through SetCellValue.
            grdRetMaster.EndEdit()
            If e.ColumnIndex = CEFFMM OrElse e.ColumnIndex = CEFFYY Then
                editingControl = DirectCast(DirectCast(sender, TELTANORGridNET).EditingControl, TELTANORTextBoxEditingControl)
                If editingControl.Text.Trim <> "" Then
                    grdRetMaster.SetCellValue(e.ColumnIndex, e.RowIndex, editingControl.Text.PadLeft(2, "0"c))
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes the grid's current row from _RetMasterDataTable after the user confirms. The grid
    ''' row index is used directly as the DataTable row index, so the two orders must match.
    ''' </summary>
    Private Sub tsbDeleteRow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDeleteRow.Click
        Try

            If grdRetMaster.RowCount < 1 Then Exit Sub
            If MsgBox("Are you sure you want to delete the selected row from the grid?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                ' DataRow.Delete removes a newly added row outright, but only marks a row that
                ' came from the database as Deleted, so the save can still see it.
                _RetMasterDataTable.Rows(grdRetMaster.GetCurrentRow).Delete()
                _RetMasterDirty = True
                EnableDisableFields()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Appends a blank name row whose UpdateType is "A", moves the grid to it, and marks the master
    ''' table dirty.
    ''' </summary>
    Private Sub tsbAddRow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbAddRow.Click

        Try

            Try
                ' Raising _InitialLoad here suppresses CellValidating and the district reload
                ' while the row is added and selected. The inner catch swallows errors, so the
                ' reset below always runs.
                _InitialLoad = True
                Dim row As DataRow = _RetMasterDataTable.NewRow()
                row("EFFMM") = "" 'RmpRepMonth
                row("EFFYY") = "" 'RmpRepYear
                row("LastName") = "" 'RmpLastName
                row("FirstName") = "" 'RmpFirstName
                row("MiddleName") = "" 'RmpMid
                row("AuditID") = ""
                row("AuditDate") = ""
                row("AuditTime") = ""
                ' AuditTimeRec and AuditDateRec are typed placeholders that LoadDetailsTable later
                ' converts with CInt and CDate. Empty strings in these two columns would make
                ' those conversions fail.
                row("AuditTimeRec") = 0
                row("AuditDateRec") = Date.MinValue
                row("UpdateType") = "A"
                _RetMasterDataTable.Rows.Add(row)

                _RetMasterDirty = True

                ' The new row is the last one, so RowCount - 1 selects it.
                grdRetMaster.GoToRow(grdRetMaster.RowCount - 1)
                EnableDisableFields()
            Catch ex As Exception
            End Try
            _InitialLoad = False
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Appends a blank appointment row to _AppIDDataTable and moves grdDetails to it, following the
    ''' same _InitialLoad pattern as tsbAddRow_Click.
    ''' </summary>
    Private Sub tsbAddRowAppID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbAddRowAppID.Click

        Try

            Try
                _InitialLoad = True
                Dim row As DataRow
                row = _AppIDDataTable.NewRow()
                row("Inactive") = False
                ' The 11-character "MM/YY-MM/YY" template keeps every part in the position
                ' LoadAppointmentTable reads with Mid: 1, 4, 7 and 10.
                row("EffPeriod") = "  /  -  /  "
                row("EffDate") = ""
                row("LastDate") = ""
                row("ApptID") = ""
                row("CovCode") = ""
                ' ".00" converts through CDbl to 0 when the appointment table is built.
                row("Rate") = ".00"
                row("RateType") = ""

                row("AuditID") = ""
                row("AuditDate") = Date.MinValue
                row("AuditTime") = 0

                _AppIDDataTable.Rows.Add(row)

                _AppIDDirty = True

                grdDetails.GoToRow(grdDetails.RowCount - 1)
                EnableDisableFields()
            Catch ex As Exception
            End Try
            _InitialLoad = False
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mirror of tsbDeleteRow_Click for the appointment grid. It uses the same
    ''' grid-index-equals-table-index assumption and the same DataRow.Delete behavior.
    ''' </summary>
    Private Sub tsbDeleteRowAppID_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDeleteRowAppID.Click
        Try

            If grdDetails.RowCount < 1 Then Exit Sub
            If MsgBox("Are you sure you want to delete the selected row from the grid?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                _AppIDDataTable.Rows(grdDetails.GetCurrentRow).Delete()
                _AppIDDirty = True
                EnableDisableFields()
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Reloads the master data whenever the user picks another district. A change made while
    ''' _InitialLoad is set does not reload.
    ''' </summary>
    Private Sub qcbRetMastDist_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbRetMastDist.SelectedIndexChanged
        If _InitialLoad Then Exit Sub
        GetRetirementMaster()
    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+H toggles the highlighting of required fields. _PinkON remembers the current state
        ' between key presses.
        If e.Control AndAlso e.KeyCode = System.Windows.Forms.Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    Private Sub btnSSN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub

    Private Sub btnHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistory.Click
        ' WaitCursor doubles as a busy flag, so a second click is ignored while the dialog is
        ' opening. The Finally block restores the cursor even if the form fails to open.
        If Cursor = Cursors.WaitCursor Then Exit Sub
        Dim namesForm As frmPrevNames
        Dim dist As String
        Try
            Cursor = Cursors.WaitCursor
            dist = qcbRetMastDist.Text
            namesForm = New frmPrevNames(DATA_FORM_MODE.ModifyExistingRecord, _CurrentEmployee, dist)
            namesForm.ShowDialog()
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so it is
            ' disposed explicitly here.
            namesForm.Dispose()
        Catch ex As Exception

        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnAllNames_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllNames.Click
        If Cursor = Cursors.WaitCursor Then Exit Sub
        Dim namesForm As frmPERSAllNames
        Try
            Cursor = Cursors.WaitCursor
            namesForm = New frmPERSAllNames(DATA_FORM_MODE.ModifyExistingRecord, _CurrentEmployee)
            namesForm.ShowDialog()
            namesForm.Dispose()
        Catch ex As Exception

        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsbAllApptIDs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAllApptIDs.Click
        If Cursor = Cursors.WaitCursor Then Exit Sub
        Dim namesForm As frmPERSAllAppIDs
        Try
            Cursor = Cursors.WaitCursor
            namesForm = New frmPERSAllAppIDs(DATA_FORM_MODE.ModifyExistingRecord, _CurrentEmployee)
            namesForm.ShowDialog()
            namesForm.Dispose()
        Catch ex As Exception

        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmClose.Click, tsbClose.Click
        CloseForm(sender)
    End Sub

    Private Sub tsmPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmPrint.Click, tsbPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsmSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSave.Click, tsbSave.Click
        SaveData(Nothing)
    End Sub

    Private Sub tsmSaveClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSaveClose.Click, tsbSaveClose.Click
        ' _SaveClose is set before SaveData runs and is cleared again if SaveData returns False.
        ' It stays True only when the save succeeded and the form is about to close.
        _SaveClose = True
        If Not SaveData(Nothing) Then
            _SaveClose = False
            Exit Sub
        End If
        MessageBox.Show("Save succeeded", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
        Me.Close()
    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmployeeLoader.RearrangeDataForms()
    End Sub

#End Region

#Region "Get ReTiSys Tables in preparation of Saving"
    ''' <summary>
    ''' Rebuilds _Details from every row of _RetMasterDataTable, growing the array by one per row.
    ''' An empty table leaves _Details as Nothing. Any error is passed on to the caller.
    ''' </summary>
    Private Sub LoadDetailsTable()
        Dim tblCount As Integer
        Try
            _Details = Nothing
            tblCount = -1

            Try

                ' Each table row yields one DMasterPERS wrapper holding a freshly built
                ' D_MASTER_PERS record.
                For Each dr As DataRow In _RetMasterDataTable.Rows
                    tblCount += 1
                    ' ReDim Preserve grows the array one slot per row while keeping earlier
                    ' entries. tblCount starts at -1, so the first row lands at index 0.
                    ReDim Preserve _Details(tblCount)

                    _Details(tblCount) = New GlobalServerCalls.DMasterPERS
                    Dim rec As D_MASTER_PERS
                    rec = New D_MASTER_PERS("")
                    With rec
                        ' The audit values are converted in their own Try block. A row whose audit
                        ' columns cannot be converted keeps the record's defaults instead of
                        ' aborting the whole rebuild.
                        Try
                            .RmpAuditDate = CDate(dr("AuditDateRec"))
                            .RmpAuditId = dr("AuditID").ToString
                            .RmpAuditTime = CInt(dr("AuditTimeRec"))
                        Catch ex As Exception

                        End Try
                        ' When __MPE is set, the district number is two characters ("00");
                        ' otherwise it is three ("000").
                        If __MPE Then
                            .RmpDiNo = "00"
                        Else
                            .RmpDiNo = "000"
                        End If
                        .RmpSsn0 = "0"

                        ' Every row takes the SSN of the employee currently on the form. The grid
                        ' itself has no SSN column.
                        .RmpSsn = _CurrentEmployee.SSN
                        .RmpLastName = dr("LastName").ToString.Trim
                        .RmpFirstName = dr("FirstName").ToString.Trim
                        .RmpMid = dr("MiddleName").ToString.Trim
                        ' Numeric months are zero-padded ("3" becomes "03"). Blank or non-numeric
                        ' text is stored as two spaces, keeping the field width fixed.
                        If IsNumeric(dr("EFFMM").ToString.Trim) Then
                            .RmpRepMonth = dr("EFFMM").ToString.Trim.PadLeft(2, CChar("0"))
                        Else
                            .RmpRepMonth = Space(2)
                        End If
                        If IsNumeric(dr("EFFYY").ToString.Trim) Then
                            .RmpRepYear = dr("EFFYY").ToString.Trim.PadLeft(2, CChar("0"))
                        Else
                            .RmpRepYear = Space(2)
                        End If
                        ' The four retiree slots are always reset to blank coverage codes, blank
                        ' effective periods and flag "N". None of these are taken from the grid.
                        .RmpRetireeCovCode(0) = Space(6)
                        .RmpRetireeCovCode(1) = Space(6)
                        .RmpRetireeCovCode(2) = Space(6)
                        .RmpRetireeCovCode(3) = Space(6)
                        ' RmpMiscFlag is allocated with 20 elements (0 to 19) only if the
                        ' constructor left it unset, so index 0 is valid before it is assigned.
                        If .RmpMiscFlag Is Nothing Then
                            ReDim .RmpMiscFlag(19)
                        End If
                        .RmpMiscFlag(0) = ""
                        .RmpRfu = Space(2)
                        .RmpRetireeEffRp(0) = Space(2)
                        .RmpRetireeEffRp(1) = Space(2)
                        .RmpRetireeEffRp(2) = Space(2)
                        .RmpRetireeEffRp(3) = Space(2)
                        .RmpRetireeFlag(0) = "N"
                        .RmpRetireeFlag(1) = "N"
                        .RmpRetireeFlag(2) = "N"
                        .RmpRetireeFlag(3) = "N"

                    End With
                    ' UpdateType ("A" for rows added in this session) is carried onto the wrapper.
                    ' LoadAppointmentTable does not set UpdateType.
                    _Details(tblCount).UpdateType = dr("UpdateType").ToString.Trim
                    _Details(tblCount).Value = rec

                Next dr

            Catch ex As Exception
                Throw
            End Try

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds _CurrentPAs from every row of _AppIDDataTable, one DPERSAPPT wrapper per row, in
    ''' the same way as LoadDetailsTable. An empty table leaves _CurrentPAs as Nothing, and errors
    ''' other than audit or rate conversion are rethrown to the caller.
    ''' </summary>
    Private Sub LoadAppointmentTable()
        Dim tblCount As Integer

        Try
            _CurrentPAs = Nothing
            tblCount = -1

            Try
                For Each dr As DataRow In _AppIDDataTable.Rows

                    tblCount += 1
                    ReDim Preserve _CurrentPAs(tblCount)

                    _CurrentPAs(tblCount) = New GlobalServerCalls.DPERSAPPT
                    Dim rec As D_PERS_APPT
                    rec = New D_PERS_APPT("")
                    Dim tmpString As String
                    With rec

                        Try
                            .RpaAuditDate = CDate(dr("AuditDate"))
                            .RpaAuditId = dr("AuditID").ToString
                            .RpaAuditTime = CInt(dr("AuditTime"))
                        Catch ex As Exception

                        End Try
                        .RpaSsn0 = "0"
                        .RpaSsn = CurrentEmployee.SSN
                        ' The district number for every appointment comes from _CurrentAppIDDist,
                        ' not from the row.
                        .RpaDiNo = _CurrentAppIDDist
                        ' The Inactive checkbox is stored as "Y" or a single space in
                        ' RpaMiscFlag(1). RpaMiscFlag(0) holds the rate type, set below.
                        If CBool(dr.Item("Inactive")) Then
                            .RpaMiscFlag(1) = "Y"
                        Else
                            .RpaMiscFlag(1) = Space(1)
                        End If
                        ' Padding to 11 characters keeps the Mid calls inside the string when
                        ' EffPeriod is short. For example, "01/20-12/21" gives a begin of
                        ' "01"/"20" and an end of "12"/"21".
                        tmpString = dr("EffPeriod").ToString.PadRight(11, CChar(" "))
                        .RpaEffMmB = Mid(tmpString, 1, 2)
                        .RpaEffYyB = Mid(tmpString, 4, 2)
                        .RpaEffMmE = Mid(tmpString, 7, 2)
                        .RpaEffYyE = Mid(tmpString, 10, 2)
                        .RpaApptEffDate = String2Date(dr("EffDate").ToString)
                        .RpaLastDateOfService = String2Date(dr("LastDate").ToString)
                        .RpaApptId = dr("ApptID").ToString.Trim
                        .RpaCoverageCode = dr("CovCode").ToString.Trim
                        ' A rate that CDbl cannot convert, such as an empty cell, is stored as 0
                        ' instead of failing the save.
                        Try
                            .RpaRetBase = CDbl(dr("Rate"))
                        Catch ex As Exception
                            .RpaRetBase = 0
                        End Try
                        .RpaMiscFlag(0) = dr("RateType").ToString.Trim
                    End With
                    _CurrentPAs(tblCount).Value = rec
                Next dr

            Catch ex As Exception
                Throw
            End Try

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region

End Class
