' Loads, edits and saves a list of monthly retiree records for one employee and mirrors that list
' in the qgDetails grid. Search fetches the records for a nine-digit SSN, SortDetails orders them
' newest first, and LoadGrid and LoadGridRow copy each one into a grid row whose index is also its
' index in _Details. UpdateRow replaces one entry and marks it changed, DeleteAll empties the
' list, and SaveData sends the whole array to the server and clears the change markers afterwards.
' The field handlers set _Saved to False and re-check the required fields to enable or disable the
' add and update buttons through events. IsDirty combines _Saved, the change markers and
' _OriginalDetails to tell whether unsaved edits remain.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.GUI.Controls.SharedClasses
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class ucRCA002
    Inherits System.Windows.Forms.UserControl

#Region " Update Row "

    ''' <summary>
    ''' Replaces the selected grid row with the values in the edit fields. It refuses when more than
    ''' one row is selected or when another row already holds the same effective month and year. Any
    ''' exception is swallowed without a status message.
    ''' </summary>
    Public Sub UpdateRow()
        Try
            DisplayStatus("")
            ValidateActiveControl()
            If (qgDetails.CurrentRow Is Nothing) Then Exit Sub
            If (qgDetails.SelectedRows IsNot Nothing) AndAlso (qgDetails.SelectedRows.Count > 1) Then
                DisplayStatus("Please select a single row to be updated")
                Exit Sub
            End If

            ' The grid row index is used directly as the index into _Details, so the two must stay
            ' aligned.
            Dim rownum As Integer = qgDetails.CurrentRow.Index
            If rownum < 0 Then Exit Sub

            Dim dr As GlobalServerCalls.DMasterPERS = GetItemData()
            If (ValidateItem(dr) = False) Then Exit Sub

            '-- Determine if this row is updating an existing row in _Details or if it is adding to the end.

            Dim matchrow As Integer = RepMMYYIndex(dr)
            ' A match on the row being edited is allowed, so the row can keep its own month and
            ' year.
            If (matchrow >= 0) AndAlso (matchrow <> rownum) Then
                DisplayStatus("Cannot update the current row because the Effective month and year already exist in row " & (matchrow + 1).ToString)
                Exit Sub
            End If

            Dim origdr As GlobalServerCalls.DMasterPERS = Nothing
            Try
                origdr = _Details(rownum)
            Catch ex As Exception
                '-- should only be able to get here if okay is clicked on a deleted row
            End Try

            ' An unchanged row (" ") or a missing original becomes "U". Any other marker is kept,
            ' so a row already flagged and not yet saved keeps its first marker.
            If (origdr Is Nothing) OrElse (origdr.UpdateType = " ") Then
                dr.UpdateType = "U"
            Else
                dr.UpdateType = origdr.UpdateType
            End If

            _Details(rownum) = dr

            ' Only this row is redrawn. RenumberRows and the UNSAVED banner then tell the user
            ' that the list now differs from the server.
            LoadGridRow(rownum)
            RenumberRows()
            DisplayUsersec(UNSAVED)
            RaiseEvent EnableSaveButton(True)

        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Delete All "

    ''' <summary>
    ''' Clears every row after confirmation. A No answer leaves everything as it was.
    ''' </summary>
    Public Sub DeleteAll()
        DisplayStatus("")
        If MessageBox.Show("Are you sure you want to delete all rows?", "Delete All", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center) = DialogResult.No Then Exit Sub

        ' Leaves a one-slot array holding Nothing, which LoadGrid skips, so the grid ends up
        ' empty. _OriginalDetails still points at the old rows, so IsDirty reports True until a
        ' save.
        ReDim _Details(0)
        _Saved = False
        LoadGrid()
        DisplayUsersec(UNSAVED)

    End Sub

#End Region

    ''' <summary>
    ''' Paints a retiree-flag check box green while it has focus. LostFocus below restores the
    ''' standard control colour.
    ''' </summary>
    Private Sub qchkRetireeFlag1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qchkRetireeFlag1.GotFocus, qchkRetireeFlag2.GotFocus, qchkRetireeFlag3.GotFocus, qchkRetireeFlag4.GotFocus
        Dim chk As CheckBox = TryCast(sender, CheckBox)
        If chk Is Nothing Then Exit Sub
        chk.BackColor = Color.Green
    End Sub

    Private Sub qchkRetireeFlag1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qchkRetireeFlag1.LostFocus, qchkRetireeFlag2.LostFocus, qchkRetireeFlag3.LostFocus, qchkRetireeFlag4.LostFocus
        Dim chk As CheckBox = TryCast(sender, CheckBox)
        If chk Is Nothing Then Exit Sub
        chk.BackColor = System.Drawing.SystemColors.Control
    End Sub

#Region " Search "

    ''' <summary>
    ''' Loads the records for empssn or, when that is empty, for the current employee. The SSN must
    ''' be numeric and exactly nine characters. Otherwise the method exits early with search
    ''' re-enabled and the save button still disabled.
    ''' </summary>
    Public Sub Search(Optional ByVal empssn As String = "")
        Try

            RaiseEvent EnableSaveButton(False)
            RaiseEvent SearchEnabled(False)

            DisplayStatus("")
            DisplayUsersec("")
            ' The stored employee SSN is the default. A non-empty argument overrides it.
            Dim ssn As String = _CurrentEmployee.SSN
            If (empssn <> "") Then ssn = empssn
            If (IsNumeric(ssn) = False) OrElse (ssn.Trim.Length <> 9) Then
                RaiseEvent SearchEnabled(True)
                Exit Sub
            End If
            qgDetails.ClearGrid()
            _OriginalDetails = Nothing
            ReDim _Details(0)
            ' Progress starts only after validation has passed, which is why the early exit above
            ' raises no CloseProgression.
            RaiseEvent StartProgression()
            _Details = GlobalServerCalls.GetDMasterPERSs(EntryPoint._MySocketProxy, ssn)
            ' Fresh data counts as saved. _OriginalDetails then refers to the same sorted array,
            ' not a copy.
            _Saved = True
            SortDetails()
            _OriginalDetails = _Details
            LoadGrid()

        Catch ex As Exception
            DisplayStatus("Unable to retrieve details: " & ex.Message)
        End Try
        ' These three steps run after both success and a caught failure. The names list, the
        ' progress display and the search button are therefore always restored once a search has
        ' started.
        PopulateAvailableNames()
        RaiseEvent CloseProgression()
        RaiseEvent SearchEnabled(True)

    End Sub

#End Region

#Region " Sort Details "

    ''' <summary>
    ''' Rebuilds _Details in descending order of period, keyed by full year followed by month.
    ''' Entries that are Nothing or have no RmpSsn are dropped. For a repeated period, only the
    ''' first entry seen is kept.
    ''' </summary>
    Private Sub SortDetails()
        Try
            Dim details As New SortedList(Of String, GlobalServerCalls.DMasterPERS)
            Dim sortstring As String
            For Each d In _Details
                If (d Is Nothing) OrElse (d.Value.RmpSsn Is Nothing) Then Continue For
                ' Keys compare as text, so the order depends on fixed-width months: "2023" & "02"
                ' sorts before "2023" & "11", but an unpadded "2" would sort after "11".
                sortstring = getFullYear(d.Value.RmpRepYear) & d.Value.RmpRepMonth
                If Not (details.ContainsKey(sortstring)) Then details.Add(sortstring, d)
            Next
            ' With no kept entries this declares an empty array, which LoadGrid and IsDirty both
            ' handle. If anything throws, _Details keeps its previous contents.
            Dim newdetails(details.Count - 1) As GlobalServerCalls.DMasterPERS
            Dim index As Integer = details.Count - 1
            ' SortedList walks keys in ascending order while index counts down, so the newest
            ' period ends up first. Skipped entries get no slot: 5 entries with 3 kept fill
            ' slots 2, 1 and 0, newest at 0.
            For Each d In details
                newdetails(index) = d.Value
                index -= 1
            Next
            _Details = newdetails
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Load Grid "

    ''' <summary>
    ''' Refills the grid from _Details, one row per non-Nothing entry. The grid's row index feeds
    ''' LoadGridRow, so the rows match _Details only while no Nothing entry comes before a real one.
    ''' </summary>
    Private Sub LoadGrid()
        With qgDetails
            .Rows.Clear()
            ' Automatic row sizing is turned off while rows are added and turned back on once at
            ' the end. Rows are then measured only once, not after every addition.
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.None
            For Each dr In _Details
                If (dr Is Nothing) Then Continue For

                .AddRow()
                LoadGridRow(.Rows.Count - 1)
            Next
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        End With
    End Sub

    ''' <summary>
    ''' Writes one _Details entry into the grid row with the same index. A negative index is
    ''' ignored. An exception stops the fill partway, and any cells already set keep their values.
    ''' </summary>
    Private Sub LoadGridRow(ByVal rowindex As Integer)
        If rowindex < 0 Then Exit Sub
        Dim dr As GlobalServerCalls.DMasterPERS = _Details(rowindex)
        With qgDetails
            Try
                .SetCellValue(ColIndex.MM, rowindex, Trim(dr.Value.RmpRepMonth))
                Dim year As String = dr.Value.RmpRepYear
                ' A four-digit year shows only its last two digits, so "2024" is displayed as
                ' "24". Shorter values pass through unchanged.
                If (year.Length = 4) Then
                    year = Mid(year, 3, 2)
                End If
                .SetCellValue(ColIndex.YY, rowindex, Trim(year))
                .SetCellValue(ColIndex.LastName, rowindex, Trim(dr.Value.RmpLastName))
                .SetCellValue(ColIndex.FirstName, rowindex, Trim(dr.Value.RmpFirstName))
                .SetCellValue(ColIndex.MI, rowindex, Trim(dr.Value.RmpMid))
                .SetCellValue(ColIndex.ChangeCause, rowindex, Trim(dr.Value.RmpMiscFlag(0)))
                .SetCellValue(ColIndex.Flag1, rowindex, Trim(dr.Value.RmpRetireeFlag(0)))
                .SetCellValue(ColIndex.CovCode1, rowindex, Trim(dr.Value.RmpRetireeCovCode(0)))
                ' __MPE chooses the layout of RmpRfu and the effective-period strings. When it is
                ' set, characters 1–2 are the month and 3–4 the year, so "0524" gives 05 and 24.
                ' Otherwise the first two characters are skipped, so "XX0524" gives the same month
                ' and year.
                If __MPE Then
                    .SetCellValue(ColIndex.MM1, rowindex, Mid(Trim(dr.Value.RmpRfu), 1, 2))
                    .SetCellValue(ColIndex.YY1, rowindex, Mid(Trim(dr.Value.RmpRfu), 3, 2))
                    .SetCellValue(ColIndex.EffYY1, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(0), 3, 2)))
                    .SetCellValue(ColIndex.EffMM1, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(0), 1, 2)))
                Else
                    .SetCellValue(ColIndex.MM1, rowindex, Mid(Trim(dr.Value.RmpRfu), 3, 2))
                    .SetCellValue(ColIndex.YY1, rowindex, Mid(Trim(dr.Value.RmpRfu), 5, 2))
                    .SetCellValue(ColIndex.EffYY1, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(0), 5, 2)))
                    .SetCellValue(ColIndex.EffMM1, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(0), 3, 2)))
                End If
                .SetCellValue(ColIndex.Flag2, rowindex, Trim(dr.Value.RmpRetireeFlag(1)))
                .SetCellValue(ColIndex.CovCode2, rowindex, Trim(dr.Value.RmpRetireeCovCode(1)))
                If __MPE Then
                    .SetCellValue(ColIndex.EffYY2, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(1), 3, 2)))
                    .SetCellValue(ColIndex.EffMM2, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(1), 1, 2)))
                Else
                    .SetCellValue(ColIndex.EffYY2, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(1), 5, 2)))
                    .SetCellValue(ColIndex.EffMM2, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(1), 3, 2)))
                End If
                .SetCellValue(ColIndex.Flag3, rowindex, Trim(dr.Value.RmpRetireeFlag(2)))
                .SetCellValue(ColIndex.CovCode3, rowindex, Trim(dr.Value.RmpRetireeCovCode(2)))
                If __MPE Then
                    .SetCellValue(ColIndex.EffYY3, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(2), 3, 2)))
                    .SetCellValue(ColIndex.EffMM3, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(2), 1, 2)))
                Else
                    .SetCellValue(ColIndex.EffYY3, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(2), 5, 2)))
                    .SetCellValue(ColIndex.EffMM3, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(2), 3, 2)))
                End If
                .SetCellValue(ColIndex.Flag4, rowindex, Trim(dr.Value.RmpRetireeFlag(3)))
                .SetCellValue(ColIndex.CovCode4, rowindex, Trim(dr.Value.RmpRetireeCovCode(3)))
                If __MPE Then
                    .SetCellValue(ColIndex.EffYY4, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(3), 3, 2)))
                    .SetCellValue(ColIndex.EffMM4, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(3), 1, 2)))
                Else
                    .SetCellValue(ColIndex.EffYY4, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(3), 5, 2)))
                    .SetCellValue(ColIndex.EffMM4, rowindex, Trim(Mid(dr.Value.RmpRetireeEffRp(3), 3, 2)))
                End If

                .SetCellValue(ColIndex.AuditID, rowindex, Trim(dr.Value.RmpAuditId))
                .SetCellValue(ColIndex.AuditDate, rowindex, dr.RMP_AUDIT_DATE_AS_QSSDATESTRING)
                ' The audit time is written only when the audit date is not a zero date. Otherwise
                ' the time cell is left as it was.
                If (isZeroDate(dr.Value.RmpAuditDate) = False) Then
                    .SetCellValue(ColIndex.AuditTime, rowindex, dr.RMP_AUDIT_TIME_AS_TIMESTRING)
                End If

            Catch ex As Exception

            End Try
        End With

    End Sub

#End Region

#Region " Save Data "

    ''' <summary>
    ''' Sends the whole _Details array, with the count of entries that have an SSN, to the server
    ''' for the current employee. It returns the server's result and also stores it in _Saved.
    ''' </summary>
    Public Function SaveData() As Boolean
        Dim detailcount As Integer
        If (_Details IsNot Nothing) Then
            For i As Integer = 0 To _Details.Length - 1
                Dim detail As GlobalServerCalls.DMasterPERS = _Details(i)
                ' Nothing slots and entries without RmpSsn are left out of the count but still
                ' travel in the array.
                If (detail Is Nothing) OrElse (detail.Value.RmpSsn Is Nothing) Then Continue For
                detailcount += 1
            Next
        End If

        Dim rslt As Boolean = GlobalServerCalls.UpdateDMasterPERSs(EntryPoint._MySocketProxy, _
                                                        _CurrentEmployee.SSN, _
                                                        detailcount, _
                                                        _Details)
        _Saved = rslt
        ' After a successful save, every marker is reset to " ", so IsDirty returns False until
        ' the next edit. After a failure the markers stay, so the next save sends the same changes
        ' again.
        If (rslt AndAlso (_Details IsNot Nothing)) Then
            For i As Integer = 0 To _Details.Length - 1
                If (_Details(i) Is Nothing) Then Continue For
                If (_Details(i).UpdateType <> " ") Then
                    _Details(i).UpdateType = " "
                End If
            Next
        End If

        Return rslt

    End Function

#End Region

    ''' <summary>
    ''' A click on a data cell opens that row for editing. Header clicks report row index -1 and are
    ''' ignored.
    ''' </summary>
    Private Sub qgDetails_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgDetails.CellClick
        Try
            If (e.RowIndex < 0) Then Exit Sub
            EditCurrentRow()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub qgDetails_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles qgDetails.MouseMove
        Try
            '-- For Cursor Hand added
            With qgDetails
                ' HitTest reports a negative row index over headers and empty grid space. The hand
                ' cursor therefore appears only over data rows.
                If (.HitTest(e.X, e.Y).RowIndex >= 0) Then
                    .Cursor = Cursors.Hand
                Else
                    .Cursor = Cursors.Default
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

#Region " Required OK "

    ''' <summary>
    ''' Handles changes to the three required fields. Adding a row is allowed only while the grid
    ''' has fewer than 36 rows, and updating only when it has at least one.
    ''' </summary>
    Private Sub Required_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbLastName.TextChanged, _
                                                                                                qtbEffMM.TextChanged, _
                                                                                                qtbEffYY.TextChanged
        _Saved = False
        Dim relationreason As String = ""
        Dim requiredok As Boolean = Me.RequiredOK(relationreason)

        RaiseEvent EnableAddRowButton(requiredok AndAlso (qgDetails.Rows.Count < 36))
        RaiseEvent EnableUpdateRowButton(requiredok AndAlso (qgDetails.Rows.Count > 0))
        ' RequiredOK never sets a non-empty reason, so this line clears the status text.
        DisplayStatus(relationreason)

    End Sub

    ''' <summary>
    ''' Counts the three required fields: an effective month from 1 to 12, any numeric effective
    ''' year, and a non-blank last name. All three must pass, so month "13" or a blank last name
    ''' makes it return False.
    ''' </summary>
    Private Function RequiredOK(Optional ByRef reason As String = "") As Boolean
        reason = ""
        Dim requiredcount As Integer
        ' AndAlso makes sure CInt runs only on text that IsNumeric has accepted.
        If (IsNumeric(qtbEffMM.Text)) AndAlso (CInt(qtbEffMM.Text) >= 1) AndAlso (CInt(qtbEffMM.Text) <= 12) Then requiredcount += 1
        If (IsNumeric(qtbEffYY.Text)) Then requiredcount += 1
        If (Trim(qtbLastName.Text) <> "") Then requiredcount += 1

        Return (requiredcount = 3)

    End Function

#End Region

#Region " Numeric Textboxes "

    ''' <summary>
    ''' On leaving a month or year box, numeric text is trimmed and brought to the box's MaxLength
    ''' using '0' as the fill character. Non-numeric text is only trimmed. Setting Text here can
    ''' raise TextChanged, and with it the dirty and button logic.
    ''' </summary>
    Private Sub NumericTextBox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbHoldMM.Validating, _
                                                                                                                           qtbHoldYY.Validating, _
                                                                                                                           qtbEffMM.Validating, _
                                                                                                                           qtbEffYY.Validating, _
                                                                                                                           qtbReportingMonth1.Validating, _
                                                                                                                           qtbReportingYear1.Validating, _
                                                                                                                           qtbReportingMonth2.Validating, _
                                                                                                                           qtbReportingYear2.Validating, _
                                                                                                                           qtbReportingMonth3.Validating, _
                                                                                                                           qtbReportingYear3.Validating, _
                                                                                                                           qtbReportingMonth4.Validating, _
                                                                                                                           qtbReportingYear4.Validating
        Dim tb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If tb Is Nothing Then Exit Sub

        Dim ret As String = tb.Text.Trim
        If IsNumeric(ret) Then ret = CoreRoutines.GetFixedLengthString(ret, tb.MaxLength, "0"c, False)

        tb.Text = ret

    End Sub

#End Region

#Region " TextChanged "

    ''' <summary>
    ''' Any change to an optional field marks the data unsaved and re-checks the add and update
    ''' buttons the same way as the required-field handler. Unlike that handler, it leaves the
    ''' status line alone.
    ''' </summary>
    Private Sub qtb_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbHoldMM.TextChanged, _
                                                                                             qtbHoldYY.TextChanged, _
                                                                                             qtbReportingMonth1.TextChanged, _
                                                                                             qtbReportingYear1.TextChanged, _
                                                                                             qtbReportingMonth2.TextChanged, _
                                                                                             qtbReportingYear2.TextChanged, _
                                                                                             qtbReportingMonth3.TextChanged, _
                                                                                             qtbReportingYear3.TextChanged, _
                                                                                             qtbReportingMonth4.TextChanged, _
                                                                                             qtbReportingYear4.TextChanged, _
                                                                                             qtbRetireeCoverageCode1.TextChanged, _
                                                                                             qtbRetireeCoverageCode2.TextChanged, _
                                                                                             qtbRetireeCoverageCode3.TextChanged, _
                                                                                             qtbRetireeCoverageCode4.TextChanged, _
                                                                                             qtbFirstName.TextChanged, _
                                                                                             qtbMid.TextChanged

        _Saved = False
        Dim relationreason As String = ""
        Dim requiredok As Boolean = Me.RequiredOK(relationreason)

        RaiseEvent EnableAddRowButton(requiredok AndAlso (qgDetails.Rows.Count < 36))
        RaiseEvent EnableUpdateRowButton(requiredok AndAlso (qgDetails.Rows.Count > 0))

    End Sub

#End Region

#Region " TEXTBOX_VALIDATING "

    ''' <summary>
    ''' On leaving a name or coverage-code box, the text is trimmed and then upper- or lower-cased
    ''' when the box requires a case.
    ''' </summary>
    Private Sub Textbox_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles qtbLastName.Validating, _
                                                                                                                     qtbFirstName.Validating, _
                                                                                                                     qtbMid.Validating, _
                                                                                                                     qtbRetireeCoverageCode1.Validating, _
                                                                                                                     qtbRetireeCoverageCode2.Validating, _
                                                                                                                     qtbRetireeCoverageCode3.Validating, _
                                                                                                                     qtbRetireeCoverageCode4.Validating

        Dim qtb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
        If qtb Is Nothing Then Exit Sub

        Dim ret As String = qtb.Text.Trim
        If qtb.EnforceUpperCase Then
            qtb.Text = ret.ToUpper
        ElseIf qtb.EnforceLowerCase Then
            qtb.Text = ret.ToLower
        Else
            qtb.Text = ret
        End If
    End Sub

#End Region

#Region " AVAILABLE NAMES "
    ''' <summary>
    ''' Fills the name picker with the personnel name first and, when an active retirement record
    ''' exists, the retirement name second. Each item carries its Names object as its tag, which
    ''' SetNames reads.
    ''' </summary>
    Private Sub PopulateAvailableNames()
        Try
            With qcbAvailableNames
                .Clear()

                '-- NOTE: There will always be a Personnel Name
                Dim Perstoshow As New Names(_CurrentEmployee.LName, _
                                            _CurrentEmployee.FName, _
                                            _CurrentEmployee.MName)

                Dim newlistitem As New TELTANORListItem(Perstoshow.FormattedNames("PP"), _
                                                       Perstoshow)
                .AddItem(newlistitem)

                '-- Retirement Names 
                Dim lname As String = ""
                Dim fname As String = ""
                Dim mname As String = ""
                GetRetirementNames(lname, fname, mname)
                ' Exit Try skips the second item but still reaches SetDroppedWidth below.
                If (lname = "") Then Exit Try

                Dim Retirementname As New Names(lname, fname, mname)
                newlistitem = New TELTANORListItem(Retirementname.FormattedNames("RM"), _
                                              Retirementname)


                .AddItem(newlistitem)

            End With

        Catch ex As Exception

        End Try

        SetDroppedWidth(qcbAvailableNames, True)

    End Sub

    ''' <summary>
    ''' Requests the retirement master records from whoever handles GetRetMasters. The names come
    ''' from the first record whose status is "A". With no handler, no records or no active record,
    ''' all three names stay empty.
    ''' </summary>
    Private Sub GetRetirementNames(ByRef lname As String, _
                                   ByRef fname As String, _
                                   ByRef mname As String)

        lname = "" : fname = "" : mname = ""
        Dim _ret() As D_RET_MASTER = Nothing
        RaiseEvent GetRetMasters(_ret)

        If (_ret Is Nothing) Then Exit Sub

        For Each dr As D_RET_MASTER In _ret
            If (dr.DrmStatus = "A") Then
                lname = dr.DrmLastName
                fname = dr.DrmFirstName
                mname = dr.DrmMidInit
                Exit Sub
            End If
        Next

    End Sub

    ''' <summary>
    ''' Copies the names of the selected picker item into the three name boxes. This raises their
    ''' TextChanged handlers, which re-check the required fields. Items without a Names tag are
    ''' ignored.
    ''' </summary>
    Private Sub SetNames()
        With qcbAvailableNames
            If .SelectedIndex <> -1 Then
                Dim li As TELTANORListItem = .List(.SelectedIndex)
                If (li.ListItemTag Is Nothing) Then Exit Sub
                Dim currnames As Names = TryCast(li.ListItemTag, Names)
                If (currnames Is Nothing) Then Exit Sub

                qtbLastName.Text = Trim(currnames.lname)
                qtbFirstName.Text = Trim(currnames.fname)
                qtbMid.Text = Trim(currnames.mname)

            End If
        End With

    End Sub

    ''' <summary>
    ''' SetNames is reached through Enter, index change and committed selection. It only overwrites
    ''' the boxes with the same values, so running it more than once is harmless.
    ''' </summary>
    Private Sub qcbAvailableNames_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qcbAvailableNames.KeyUp
        If e.KeyCode <> Keys.Enter Then Exit Sub
        SetNames()
    End Sub

    Private Sub qcbAvailableNames_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbAvailableNames.SelectedIndexChanged
        SetNames()
    End Sub

    Private Sub qcbAvailableNames_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbAvailableNames.SelectionChangeCommitted
        SetNames()
    End Sub

#End Region

    ''' <summary>
    ''' Builds the hold-class list from the RCA2PM security setting: a blank entry first, then class
    ''' x for each position x from 1 to 9 that holds "Y". For example, "NYNNNNNNY" gives blank, 2
    ''' and 9.
    ''' </summary>
    Private Sub PopulateAvailableHoldFlags()
        Dim hasitems As Boolean
        Try
            Dim rcahold As String = _SecuritySettings.Item("RCA2PM")
            With qcbHold
                .Clear()

                Dim newlistitem As New TELTANORListItem(" ", " ")
                .AddItem(newlistitem)

                For x As Integer = 1 To 9
                    If Mid(rcahold, x, 1) = "Y" Then
                        hasitems = True
                        newlistitem = New TELTANORListItem(x.ToString, _
                                                      x.ToString)
                        .AddItem(newlistitem)

                    End If
                Next

            End With

        Catch ex As Exception

        End Try

        ' If no class was added, including when reading the setting failed, the hold picker and
        ' its month and year boxes are disabled and a tooltip explains why.
        If (hasitems) Then
            SetDroppedWidth(qcbHold, False)
        Else
            ToolTip1.SetToolTip(qcbHold, "RCA2PM has no classes available")
            qcbHold.Enabled = False
            qtbHoldMM.Enabled = False
            qtbHoldYY.Enabled = False
        End If

    End Sub

#Region " Is Dirty "

    ''' <summary>
    ''' Reports unsaved changes. A saved state always wins. For an empty list, or one whose first
    ''' slot is Nothing, it is dirty only if rows existed when the data was loaded. Otherwise any
    ''' entry whose marker is not " " makes it dirty.
    ''' </summary>
    Public Function IsDirty() As Boolean
        If (_Saved) Then Return False

        '-- If the details is empty or the details is not empty, but Details(0) is empty
        If (_Details Is Nothing) OrElse (_Details.Length = 0) OrElse (_Details(0) Is Nothing) Then
            If (_OriginalDetails Is Nothing) OrElse (_OriginalDetails.Length = 0) OrElse (_OriginalDetails(0) Is Nothing) Then
                Return False
            Else
                Return True
            End If
        End If

        '-- If Details(0) is not empty then loop through checking the UpdateType
        For Each dr In _Details
            If (dr.UpdateType <> " ") Then Return True
        Next

        Return False

    End Function

#End Region

#Region " PERS Changed "

    ''' <summary>
    ''' Toggling any retiree flag marks the data unsaved and re-checks the add and update buttons
    ''' under the same 36-row and one-row limits as the text handlers.
    ''' </summary>
    Private Sub qchkRetireeFlag1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qchkRetireeFlag1.CheckedChanged, qchkRetireeFlag2.CheckedChanged, qchkRetireeFlag3.CheckedChanged, qchkRetireeFlag4.CheckedChanged
        _Saved = False
        Dim relationreason As String = ""
        Dim requiredok As Boolean = Me.RequiredOK(relationreason)

        RaiseEvent EnableAddRowButton(requiredok AndAlso (qgDetails.Rows.Count < 36))
        RaiseEvent EnableUpdateRowButton(requiredok AndAlso (qgDetails.Rows.Count > 0))
    End Sub

#End Region

End Class
