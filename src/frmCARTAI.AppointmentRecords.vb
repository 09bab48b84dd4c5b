' Loads an employee's appointment records from the server and shows them in the qgDetails grid.
' Edits are made in a row of editor controls, then saved back as one array. Search fetches the
' records into _CurrentPAs, SortDetails orders them by appointment effective date, and LoadGrid
' rebuilds the grid from that array. AddRow, UpdateRow, RemoveRow and DeleteAll change only the
' in-memory array and then re-sort and reload, so nothing reaches the server until SaveData sends
' the whole array. Grid rows map to array slots by skipping empty entries, the same filter
' LoadGrid uses. Status text goes through the shared _SSManager strip, and navigating to another
' employee prompts for any unsaved changes.
Imports System.ComponentModel
Imports SolteZa.GlobalServerCalls
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Public Class frmCARTAI
    Inherits System.Windows.Forms.Form

#Region "Form level Subs and Functions"


    ''' <summary>
    ''' Fills the header fields for _CurrentEmployee: the SSN caption, the name plus external
    ''' references in the status strip, district, type, gender and the retirement name. It runs
    ''' between StartProgress and CloseProgress.
    ''' </summary>
    Private Sub LoadEmpFields()
        StartProgress()
        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)
        'Employee name******************************************
        'Load First name (includes middle initial) and last name
        '   into label
        'Load external refs. into label
        Dim Refs(1) As String
        Dim Reference As New System.Text.StringBuilder
        Reference.Append(Employee.getDisplayedName(_CurrentEmployee))
        Reference.Append(Space(5))

        ' Both slots are preset to empty so that Trim below always receives a string, even if
        ' GetSSN_ExtRef leaves a slot unset.
        Refs(0) = ""
        Refs(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, Refs)
        Reference.Append(Trim(Refs(0)))
        Reference.Append(Space(1))
        Reference.Append(Trim(Refs(1)))
        DisplayEmployeeName(Reference.ToString)
        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType
        SelectByListItemTag(qcboGender, GenderInfoToString(_CurrentEmployee.Gender))
        Dim RetireName As String = ""
        ' Only the first master record with status "A" supplies the retirement name; if none
        ' matches, the field is cleared to an empty string.
        For Each md As D_RET_MASTER In _RetMasters
            If (md.DrmStatus = "A") Then
                RetireName = md.DrmFirstName & " " & md.DrmMidInit & " " & md.DrmLastName
                Exit For
            End If
        Next
        qtxtRetireName.Text = RetireName
        CloseProgress(True)
    End Sub
    ''' <summary>
    ''' Any failure to reach the "EmployeePanel" item, such as a missing item, is swallowed, so the
    ''' name display never interrupts loading.
    ''' </summary>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns False when no employee is loaded, or when an uncommitted editor entry exists and the
    ''' user picks No. Any other answer lets the save go ahead with the uncommitted values left out
    ''' of the array.
    ''' </summary>
    Private Function ValidateData() As Boolean
        DisplayStatus("Validating Data ...")
        If CurrentEmployee.SSN Is Nothing Then
            DisplayStatus("no employee")
            Return False
        End If

        If IsEntryUncommitted = True Then
            Dim response As DialogResult
            response = MessageBox.Show("Entered values have not been committed to the grid." &
                                       vbCrLf & "Do you want to save the existing data without committing the change?",
                                       "Validating ...",
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                                       MessageBoxDefaultButton.Button1,
                                       "OK", "&Yes - save anyway", "&No - don't save",
                                       "Cancel", "Abort", "Retry", "Ignore",
                                       0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

            If response = DialogResult.No Then
                DisplayStatus("")
                Return False
            End If
        End If
        DisplayStatus("")
        Return True
    End Function
    ''' <summary>
    ''' Reload path. It clears the fields, fetches this employee's records for the current district,
    ''' sorts them, rebuilds the grid and clears _IsDirty, because the grid now matches the server.
    ''' With no SSN it stops after clearing.
    ''' </summary>
    Private Sub Search()
        ClearField()
        DisplayUsersec("")
        If CurrentEmployee.SSN Is Nothing Then Exit Sub
        StartProgress()

        _CurrentPAs = GlobalServerCalls.GetDPERSAPPT(EntryPoint._MySocketProxy, _CurrentEmployee.District, CurrentEmployee.SSN, False)
        SortDetails()
        'Clear all rows from the grid and load in the new data.
        LoadGrid()

        CheckEnabled(False)
        CloseProgress(True)
        _IsDirty = False
    End Sub
    ''' <summary>
    ''' Reorders _CurrentPAs by the date key of RpaApptEffDate. The SortedList ascends by key, and
    ''' the array is refilled from its last slot backwards, so the latest date ends up first.
    ''' Entries that are Nothing or have no SSN are dropped, which leaves Nothing slots at the
    ''' front. Example: for [Nothing, 2020-01-01, 2021-05-03], i starts at 2, newPas(2) gets 2020
    ''' and newPas(1) gets 2021, giving [Nothing, 2021, 2020]. Any exception leaves _CurrentPAs as
    ''' it was.
    ''' </summary>
    Private Sub SortDetails()
        Try
            Dim SortedDetails As New SortedList(Of String, DPERSAPPT)
            If _CurrentPAs Is Nothing OrElse _CurrentPAs.Length = 0 Then Exit Sub
            Dim key As String
            Dim validItems As Integer
            ' put the items in the list in the order
            ' sorted by appointment date
            For Each Pa As DPERSAPPT In _CurrentPAs
                If Pa Is Nothing OrElse Pa.Value.RpaSsn Is Nothing Then
                    'pass
                Else
                    key = getCCYYMMDDStringFromDate(Pa.Value.RpaApptEffDate)
                    'run through the list of keys with additional dots
                    'appended until a space is found on which we can
                    'add the data.  The amount of data to be added
                    'is expected to be very small.

                    While SortedDetails.ContainsKey(key)
                        ' A duplicate date gets a trailing dot, and "20200101." sorts after
                        ' "20200101". The later-added duplicate is therefore placed nearer the
                        ' front once the order is reversed.
                        key = key & "."
                    End While
                    If Not SortedDetails.ContainsKey(key) Then
                        SortedDetails.Add(key, Pa)
                    End If
                    validItems += 1
                End If

            Next
            ' then put them back in a new array in the correct order
            If validItems = 0 Then
                Exit Sub
            End If

            Dim newPas(_CurrentPAs.Length - 1) As DPERSAPPT
            Dim enumerator As IEnumerator = SortedDetails.GetEnumerator()
            Dim i As Integer = _CurrentPAs.Length - 1
            While enumerator.MoveNext()
                Dim pa As KeyValuePair(Of String, DPERSAPPT) _
                    = DirectCast(enumerator.Current,
                                 KeyValuePair(Of String, DPERSAPPT))
                newPas(i) = pa.Value
                i += -1
            End While
            _CurrentPAs = newPas
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds every grid row from _CurrentPAs, skipping Nothing entries and entries without an
    ''' SSN. PAIndexOfGridRow relies on this exact filter to map grid rows back to array slots.
    ''' </summary>
    Private Sub LoadGrid()
        qgDetails.Rows.Clear()
        If _CurrentPAs Is Nothing OrElse _CurrentPAs.Length = 0 Then Exit Sub
        For rowIdx As Integer = 0 To _CurrentPAs.Length - 1
            If _CurrentPAs(rowIdx) Is Nothing OrElse
                _CurrentPAs(rowIdx).Value.RpaSsn Is Nothing Then
            Else
                qgDetails.AddRow()
                LoadGridRow(_CurrentPAs(rowIdx), qgDetails.Rows.Count - 1)
            End If
        Next
        RenumberRows()
    End Sub
    Private Sub LoadGridRow(ByVal pa As DPERSAPPT, ByVal rowindex As Integer)
        With pa.Value
            Dim B_YY As String = Trim(.RpaEffYyB)
            Dim E_YY As String = Trim(.RpaEffYyE)
            Dim B_MM As String = Trim(.RpaEffMmB)
            Dim E_MM As String = Trim(.RpaEffMmE)
            ' A non-numeric month or year part is replaced by two spaces so the period keeps its
            ' shape. Example: "01", "20", "" and "x" display as "01/20 -   /  ".
            If Not IsNumeric(B_YY) Then B_YY = Space(2)
            If Not IsNumeric(E_YY) Then E_YY = Space(2)
            If Not IsNumeric(B_MM) Then B_MM = Space(2)
            If Not IsNumeric(E_MM) Then E_MM = Space(2)
            ' RpaMiscFlag(1) holds the inactive marker and RpaMiscFlag(0) holds the rate type.
            ' GetItemData and SetItemData use the same two slots.
            qgDetails.SetCellValue(Cols.Inactive, rowindex, .RpaMiscFlag(1))
            qgDetails.SetCellValue(Cols.EffPeriod, rowindex, B_MM & "/" & B_YY & " - " & E_MM & "/" & E_YY)
            qgDetails.SetCellValue(Cols.EffDate, rowindex, FormatTELTANORDateString(.RpaApptEffDate, False))
            qgDetails.SetCellValue(Cols.LastDate, rowindex, FormatTELTANORDateString(.RpaLastDateOfService, False))
            ' Only the first 10 characters of the ID and the first 5 of the coverage code are
            ' shown, trimmed.
            qgDetails.SetCellValue(Cols.ApptID, rowindex, Mid(.RpaApptId, 1, 10).Trim)
            qgDetails.SetCellValue(Cols.CovCode, rowindex, Mid(.RpaCoverageCode, 1, 5).Trim)
            qgDetails.SetCellValue(Cols.Rate, rowindex, GetFormattedNumericValue(.RpaRetBase.ToString, 2, 13))
            qgDetails.SetCellValue(Cols.RateType, rowindex, .RpaMiscFlag(0))
        End With
    End Sub
    ''' <summary>
    ''' Builds a record from the editor controls for AddRow and UpdateRow. It returns Nothing when
    ''' ValidateRow fails or the effective date on screen is a zero date, and both callers stop on
    ''' that. If an exception occurs while the fields are being copied, the partly filled record is
    ''' still returned.
    ''' </summary>
    Private Function GetItemData() As DPERSAPPT
        DisplayStatus("")
        GetItemData = Nothing
        Dim pa As New DPERSAPPT()
        Dim v As New D_PERS_APPT("")
        Try
            ' The validating handlers run first so the text fields are normalised before
            ' ValidateRow checks them.
            NumericTextBox_Validating(qtbEffPeriodMMFrom1, New System.ComponentModel.CancelEventArgs)
            NumericTextBox_Validating(qtbEffPeriodYYFrom1, New System.ComponentModel.CancelEventArgs)
            NumericTextBox_Validating(qtbEffPeriodMMTo1, New System.ComponentModel.CancelEventArgs)
            NumericTextBox_Validating(qtbEffPeriodYYTo1, New System.ComponentModel.CancelEventArgs)
            TextBox_Validating(qtbApptID1, New System.ComponentModel.CancelEventArgs)
            TextBox_Validating(qtbCovCode1, New System.ComponentModel.CancelEventArgs)

            'Now make sure that all required fields have data
            If ValidateRow(qchkInactive1,
                           qtbEffPeriodMMFrom1, qtbEffPeriodYYFrom1,
                           qtbEffPeriodMMTo1, qtbEffPeriodYYTo1, qdpEffDate1, qdpLastDate1, qtbApptID1, qtbCovCode1,
                           qmbRate1, qcbRateType1) = False Then Exit Function
            If isZeroDate(qdpEffDate1.DateOnScreen) Then
                Exit Function
            End If
            'If all required data exists, then load the object
            With v
                .RpaSsn0 = "0"
                .RpaSsn = CurrentEmployee.SSN
                .RpaDiNo = CurrentEmployee.District
                ' The checkbox is stored as "Y" or a single space, matching the "Y" test in
                ' SetItemData.
                .RpaMiscFlag(1) = IIf(qchkInactive1.Checked = True, "Y", " ").ToString
                .RpaEffMmB = qtbEffPeriodMMFrom1.Text
                .RpaEffYyB = qtbEffPeriodYYFrom1.Text
                .RpaEffMmE = qtbEffPeriodMMTo1.Text
                .RpaEffYyE = qtbEffPeriodYYTo1.Text
                .RpaApptEffDate = qdpEffDate1.DateOnScreen
                .RpaLastDateOfService = qdpLastDate1.DateOnScreen
                .RpaApptId = qtbApptID1.Text
                .RpaCoverageCode = qtbCovCode1.Text
                ' If the formatted rate does not parse, Double.TryParse leaves RpaRetBase at 0.
                Double.TryParse(qmbRate1.FormattedValue, .RpaRetBase)
                .RpaMiscFlag(0) = qcbRateType1.Text
            End With
        Catch ex As Exception
        End Try
        pa.Value = v
        Return pa
    End Function
    ''' <summary>
    ''' Copies a record into the editor controls, the reverse of GetItemData. The rate type is
    ''' selected in the combo box by matching its string.
    ''' </summary>
    Private Sub SetItemData(ByVal pa As DPERSAPPT, ByVal RowIndex As Integer)

        With pa.Value
            qchkInactive1.Checked = (.RpaMiscFlag(1) = "Y")
            qtbEffPeriodMMFrom1.Text = .RpaEffMmB
            qtbEffPeriodYYFrom1.Text = .RpaEffYyB
            qtbEffPeriodMMTo1.Text = .RpaEffMmE
            qtbEffPeriodYYTo1.Text = .RpaEffYyE
            qdpEffDate1.Value = .RpaApptEffDate
            qdpLastDate1.Value = .RpaLastDateOfService
            qtbApptID1.Text = .RpaApptId.Trim
            ' Only the first 5 characters of the coverage code are loaded, which matches the grid
            ' display.
            qtbCovCode1.Text = Mid(.RpaCoverageCode, 1, 5)
            qmbRate1.FormattedValue = .RpaRetBase.ToString
            SelectItemByString(qcbRateType1, .RpaMiscFlag(0), True, True, -1, -1)
        End With
    End Sub
    Private Sub btnSSN_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnSSN.Click
        ShowHideSSN()
    End Sub
    ''' <summary>
    ''' Toggles the SSN caption and keeps the button text in step with the caption's visibility.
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
    ''' Restores the saved form location and size, then the grid column widths.
    ''' </summary>
    Private Sub GetSettings()
        SetupFormLocSize(Me, SettingsCARTAIFormLocSize, False)
        SetGridColumnWidths()
    End Sub
    ''' <summary>
    ''' Each "disable = False" makes the item enabled only when disable is False, so passing True
    ''' locks employee navigation and the window menu.
    ''' </summary>
    Private Sub EnableDisableEmployeeNavigation(ByVal disable As Boolean)
        tsmOptions.Enabled = disable = False
        tsmFirst.Enabled = disable = False
        tsmPrevious.Enabled = disable = False
        tsmNext.Enabled = disable = False
        tsmLast.Enabled = disable = False

        tsbFirst.Enabled = disable = False
        tsbPrevious.Enabled = disable = False
        tsbNext.Enabled = disable = False
        tsbLast.Enabled = disable = False

        tsmWindow.Enabled = disable = False

    End Sub
    ''' <summary>
    ''' Validates, then sends the whole _CurrentPAs array for this employee and district. _IsDirty
    ''' is cleared only on success; a failure shows _UpdateDPERSAPPTResultErrorMsg in both the
    ''' status strip and a message box.
    ''' </summary>
    Private Function SaveData() As Boolean
        If ValidateData() = False Then Return False
        Dim NPAs As Integer = _CurrentPAs.Length
        ' A single Nothing slot, as DeleteAll leaves it, is sent as a count of zero records.
        If NPAs = 1 AndAlso _CurrentPAs(0) Is Nothing Then
            NPAs = 0
        End If
        Dim SaveResult As Boolean = UpdateDPERSAPPT(
            EntryPoint._MySocketProxy, _CurrentEmployee.District, CurrentEmployee.SSN, NPAs, _CurrentPAs)
        If SaveResult Then
            DisplayStatus("Save succeeded")
            _IsDirty = False
        Else
            DisplayStatus(_UpdateDPERSAPPTResultErrorMsg)
            MessageBox.Show(_UpdateDPERSAPPTResultErrorMsg, "Save", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
        End If
        Return SaveResult
    End Function

    ''' <summary>
    ''' Falls back to _DEFAULTDESC when the form has no link node.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function
    ''' <summary>
    ''' Writes a 1-based row number into each row header. For example, grid index 0 shows "1".
    ''' </summary>
    Private Sub RenumberRows()
        For Each row As DataGridViewRow In qgDetails.Rows
            row.HeaderCell.Value = (row.Index + 1).ToString()
        Next
    End Sub
    ''' <summary>
    ''' Commits whatever the focused control holds before AddRow or UpdateRow reads the editor. A
    ''' money box has its FormattedValue set back onto itself. A text box is checked by its
    ''' ContentSpec. Any exception is swallowed.
    ''' </summary>
    Private Sub ValidateActiveControl()
        Try
            If Me.ActiveControl Is Nothing Then Exit Sub
            Dim TB As TELTANORTextBox = TryCast(Me.ActiveControl, TELTANORTextBox)
            If TB Is Nothing Then
                Dim MTB As TELTANORMoneyTextBoxControl = TryCast(Me.ActiveControl, TELTANORMoneyTextBoxControl)
                If MTB Is Nothing Then Exit Sub
                MTB.FormattedValue = MTB.FormattedValue
                Exit Sub
            End If

            ' For an unnamed text box, the typed text of both date pickers is pushed into their
            ' Value properties. Each assignment has its own Try, so a bad first date does not stop
            ' the second.
            If TB.Name = "" Then
                Try
                    qdpEffDate1.Value = qdpEffDate1.DateOnScreen
                Catch e As Exception

                End Try
                Try
                    qdpLastDate1.Value = qdpLastDate1.DateOnScreen
                Catch e As Exception

                End Try
            Else
                Dim C As New System.ComponentModel.CancelEventArgs
                ' Only the alphanumeric branch passes C. The numeric branch gets its own
                ' CancelEventArgs, so C.Cancel can only be set by TextBox_Validating.
                Select Case TB.ContentSpec
                    Case TELTANORTextSpec.Alphanumeric : TextBox_Validating(TB, C)
                    Case TELTANORTextSpec.Numeric : NumericTextBox_Validating(TB, New System.ComponentModel.CancelEventArgs)
                End Select
                TB.SelectAll()
                If C.Cancel Then
                    Exit Sub
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Finds the first array slot whose record Equals pa and moves the grid to that slot's index in
    ''' column 0.
    ''' </summary>
    Private Sub GotoRow(ByVal pa As DPERSAPPT)
        Try
            If _CurrentPAs Is Nothing OrElse _CurrentPAs.Length = 0 Then Exit Sub
            Dim Restbl As DPERSAPPT
            For I As Integer = 0 To _CurrentPAs.Length - 1
                Restbl = _CurrentPAs(I)
                If Restbl IsNot Nothing AndAlso Restbl.Equals(pa) Then
                    qgDetails.GotoCell(I, 0, True)
                    Exit Sub
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Appends the editor's record to the array, then re-sorts, reloads and selects it. The change
    ''' stays in memory until SaveData runs.
    ''' </summary>
    Private Sub AddRow()
        Try
            ValidateActiveControl()
            Dim pa As DPERSAPPT = GetItemData()
            If pa Is Nothing Then Exit Sub
            If _CurrentPAs Is Nothing OrElse _CurrentPAs.Length = 0 Then
                ReDim _CurrentPAs(0)
            Else
                ' When the array is a single Nothing slot, as DeleteAll leaves it, the array is not
                ' grown and the new record takes that slot.
                If _CurrentPAs(0) IsNot Nothing OrElse _CurrentPAs.Length > 1 Then
                    ' ReDim Preserve with the old length as the new upper bound grows the array by
                    ' one slot, which becomes the last index filled below.
                    ReDim Preserve _CurrentPAs(_CurrentPAs.Length)
                End If
            End If
            _CurrentPAs(_CurrentPAs.Length - 1) = pa
            SortDetails()
            LoadGrid()
            GotoRow(pa)
            IsEntryUncommitted = False
            DisplayUsersec("Changes have not been saved")
        Catch ex As Exception
        End Try
        CheckEnabled(False)
    End Sub
    ''' <summary>
    ''' Maps a grid row to its array index by counting only slots that LoadGrid would display.
    ''' Example: for [Nothing, A, B], grid row 1 returns index 2. It returns -1 when there is no
    ''' such row.
    ''' </summary>
    Private Function PAIndexOfGridRow(ByVal rowIndex As Integer) As Integer
        Dim n As Integer = -1
        For idx As Integer = 0 To _CurrentPAs.Length - 1
            If _CurrentPAs(idx) IsNot Nothing AndAlso _CurrentPAs(idx).Value.RpaSsn IsNot Nothing Then
                n += 1
                If n = rowIndex Then Return idx
            End If
        Next
        Return -1
    End Function
    Private Sub RemoveRow()
        DisplayStatus("")
        Try
            If qgDetails.CurrentRow Is Nothing Then Exit Sub
            Dim KeepRowIndex As Integer = qgDetails.CurrentRow.Index
            If KeepRowIndex < 0 Then Exit Sub
            ' The prompt shows the 1-based row number, and only No cancels the deletion.
            Dim resp As DialogResult = MessageBox.Show("Delete row " & (KeepRowIndex + 1).ToString & "?",
                                                       "Delete Row",
                                                       MessageBoxButtons.YesNo,
                                                       MessageBoxIcon.Question,
                                                       MessageBoxDefaultButton.Button1,
                                                       "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                                       0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            If resp = DialogResult.No Then Exit Sub
            ' The grid row is mapped to its array slot. Deleting the only record gives a
            ' zero-length array (upper bound -1), which SaveData sends as zero records.
            Dim PAIndex As Integer = PAIndexOfGridRow(KeepRowIndex)
            If PAIndex < 0 Then Exit Sub
            ' The new array is one slot shorter, and every slot except PAIndex is copied across in
            ' order.
            Dim newPAs(_CurrentPAs.Length - 2) As DPERSAPPT
            Dim i As Integer
            For r As Integer = 0 To _CurrentPAs.Length - 1
                If r <> PAIndex Then
                    newPAs(i) = _CurrentPAs(r)
                    i += 1
                End If
            Next
            _CurrentPAs = newPAs
            SortDetails()
            LoadGrid()
            DisplayUsersec("Changes have not been saved")
        Catch ex As Exception
        End Try
        CheckEnabled(False)
    End Sub
    ''' <summary>
    ''' Replaces the selected row's record with the editor's values. It re-sorts only when the
    ''' effective date changed, because that date alone drives the sort key. The grid is rebuilt in
    ''' either case.
    ''' </summary>
    Private Sub UpdateRow()
        Try
            ValidateActiveControl()
            If qgDetails.CurrentRow Is Nothing Then Exit Sub
            Dim KeepRowIndex As Integer = qgDetails.CurrentRow.Index
            If KeepRowIndex < 0 Then Exit Sub
            Dim PA As DPERSAPPT = GetItemData()
            If PA Is Nothing Then Exit Sub
            Dim PAIndex As Integer = PAIndexOfGridRow(KeepRowIndex)
            If PAIndex < 0 Then Exit Sub
            Dim MustSort As Boolean =
                _CurrentPAs(PAIndex).Value.RpaApptEffDate <> PA.Value.RpaApptEffDate
            _CurrentPAs(PAIndex) = PA
            If MustSort Then SortDetails()
            LoadGrid()
            GotoRow(PA)
            IsEntryUncommitted = False
            DisplayUsersec("Changes have not been saved")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Clears the records in memory only. ReDim leaves one Nothing slot, which LoadGrid shows as an
    ''' empty grid, AddRow reuses and SaveData sends as zero records.
    ''' </summary>
    Private Sub DeleteAll()
        Dim resp As DialogResult
        resp = MessageBox.Show("Are you sure you want to delete all rows?" _
                              & vbCrLf & "(Save is still needed to delete from the database)",
                               "Delete All",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question,
                               MessageBoxDefaultButton.Button1,
                               "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                               0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
        If resp = DialogResult.No Then Exit Sub
        ReDim _CurrentPAs(0)
        LoadGrid()
        DisplayStatus("Save is still needed to delete from the database")
        DisplayUsersec("Changes have not been saved")
    End Sub
#End Region
    ''' <summary>
    ''' Shows the text for the current Mode in the shared manager's access-mode panel, if a manager
    ''' is attached.
    ''' </summary>
    Public Sub DisplayMode()
        If _SSManager IsNot Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If
    End Sub
    ''' <summary>
    ''' Logging and the status strip are wrapped separately so a failure in one does not skip the
    ''' other.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception
        End Try
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Sets the shared manager's user-section text and ignores any failure or a missing manager.
    ''' </summary>
    Public Sub DisplayUsersec(ByVal msg As String)
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setUsersecString(msg)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

#Region "   ToolStrip Button and Menu Handlers (use Handles clause)"
    ''' <summary>
    ''' Each navigation handler serves both the menu item and the toolbar button named in its
    ''' Handles clause.
    ''' </summary>
    Private Sub tsbLast_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) _
         Handles tsmLast.Click, tsbLast.Click
        ShowLastEmployee()
    End Sub

    Private Sub tsbFirst_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) _
         Handles tsmFirst.Click, tsbFirst.Click
        ShowFirstEmployee()
    End Sub

    Private Sub tsbNext_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) _
        Handles tsmNext.Click, tsbNext.Click
        ShowNextEmployee()
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As System.Object,
                                  ByVal e As System.EventArgs) _
        Handles tsmPrevious.Click, tsbPrevious.Click
        ShowPreviousEmployee()
    End Sub
    ''' <summary>
    ''' The window-management handlers pass the current employee, rebuilt as an Employee, to
    ''' EmployeeLoader, which acts on this employee's data forms or on the other employees' forms.
    ''' </summary>
    Private Sub tsmShowThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
           Handles tsmShowThis.Click
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
           Handles tsmShowOthers.Click
        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
           Handles tsmCloseEmpThis.Click


        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
           Handles tsmCloseEmpOthers.Click

        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeThis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
           Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeOthers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
           Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub
#End Region

    ''' <summary>
    ''' Switches this form to the first employee in the pool. The menu and tool strip are disabled
    ''' during the switch and always re-enabled at the end.
    ''' </summary>
    Private Sub ShowFirstEmployee()
        MenuStrip1.Enabled = False
        tlStrpAc.Enabled = False
        Dim TheIndex As Integer = -1
        Dim NewIndex As Integer = -1
        If EmployeeLoader.EmployeePoolArray IsNot Nothing Then
            Try
                TheIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try
            ' Nothing changes when the current employee is not in the pool (-1) or is already
            ' first (0).
            If TheIndex >= 0 AndAlso TheIndex <> 0 Then
                NewIndex = 0
                ' Unsaved changes outside SEARCH mode trigger a prompt. Yes saves and stays put if
                ' the save fails, Cancel stays put, and No discards by clearing the dirty flag.
                If Mode <> DATA_FORM_MODE.SEARCH _
                AndAlso _IsDirty = True Then
                    Dim resp As DialogResult = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?",
                           "Save Dialog",
                           MessageBoxButtons.YesNoCancel,
                           MessageBoxIcon.Question,
                           MessageBoxDefaultButton.Button1,
                           "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                           0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    If resp = System.Windows.Forms.DialogResult.Yes Then
                        If Not SaveData() Then
                            NewIndex = -1
                        End If
                    ElseIf resp = System.Windows.Forms.DialogResult.Cancel Then
                        NewIndex = -1
                    Else

                        ResetDirtyFlag()
                    End If
                End If
                If NewIndex >= 0 Then
                    ' Setting CurrentEmployee to the pool's first entry makes it the employee this
                    ' form works on.
                    CurrentEmployee = EDFromEmployeePoolArray(NewIndex)
                End If
            End If
        End If
        MenuStrip1.Enabled = True
        tlStrpAc.Enabled = True
        Activate()
    End Sub

End Class
