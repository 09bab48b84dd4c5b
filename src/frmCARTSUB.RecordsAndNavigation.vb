' Shows one employee's substitute-pay records in the qgSubs grid and packs edited rows back into a
' fixed-slot record string for the server. GetRecords queries the server by district and SSN and
' hands the result to DisplayData, which fills the grid and total boxes from
' _RetirementSubstitues. GetData reads the grid back and reuses comments and other districts from
' that same loaded object, so records must be loaded before GetData runs. The four Show...Employee
' methods move through EmployeePoolArray and reload master records, employee fields and substitute
' records in that order. SetFormMode and FormHolding decide which commands are enabled, using the
' security-derived Mode.
#Region " Imports "

Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.Validation
Imports TELTANORSystem.Databases.RETSYS
Imports System.Text
Imports TELTANORSystem.Databases.SYSTEM_SERVER
Imports TELTANORSystem.GUI.Controls.TELTANORDataPoint
Imports TELTANORSystem.ConstantsAndStructures

#End Region

Partial Friend Class frmCARTSUB
    Inherits System.Windows.Forms.Form

#Region " Fields / Properties "

    '######################### FIELDS / PROPERTIES ########################

    Public Sub DisplayData()
        ' _DisplayingData stays True while the grid is filled, and the Finally block resets it on
        ' every path through the Try, including the early Returns.
        _DisplayingData = True
        ' The grid is cleared only when no row change is in progress.
        If Not _ChangingRow Then
            ClearResults()
        End If

        ' This check is outside the Try, so the flag has to be reset here by hand before
        ' returning.
        If _RetirementSubstitues Is Nothing Then
            _DisplayingData = False
            DisplayStatus("no records found")
            Return
        End If

        Try

            With _RetirementSubstitues

                Dim I As Integer = 0
                ' The record count decides how many grid rows are added and filled.
                I = .GetRecordCount

                If I = 0 Then 'there are no records 
                    Return
                End If

                qgSubs.AddRow(I) 'add space for records

                Dim adminrecs() As D_RCA_SUBS = _RetirementSubstitues.GetD_RCA_SUBSRecords
                ' The rows are filled only when the detail array has exactly 100 slots and the
                ' first slot has a non-zero paid date. Any other case returns and leaves the blank
                ' rows in place.
                If adminrecs Is Nothing OrElse adminrecs.Length <> 100 OrElse isZeroDate(adminrecs(0).DrsDatePaid) Then
                    Return
                End If

                Dim otherdist() As RetirementSubstituteOtherDist = .GetOtherDistricts

                For R As Integer = 0 To I - 1

                    qgSubs.Rows(R).Cells("colSequence").Value = CStr(R + 1)
                    qgSubs.Rows(R).Cells("colDate").Value = adminrecs(R).DrsDatePaid
                    qgSubs.Rows(R).Cells("colRS").Value = adminrecs(R).DrsRetSystem
                    qgSubs.Rows(R).Cells("colAC").Value = adminrecs(R).DrsRetAc
                    qgSubs.Rows(R).Cells("colRate").Value = FormatNumericString(adminrecs(R).DrsRate, "#,##0.00")
                    qgSubs.Rows(R).Cells("colRT").Value = adminrecs(R).DrsRateType
                    qgSubs.Rows(R).Cells("colUnits").Value = FormatNumericString(adminrecs(R).DrsUnits, "#,##0.00")
                    ' Gross is not stored. It is rate times units, so a rate of 12.5 and 8 units
                    ' shows "100.00".
                    qgSubs.Rows(R).Cells("colGross").Value = FormatNumericString(adminrecs(R).DrsRate * adminrecs(R).DrsUnits, "#,##0.00")

                Next

                Dim DiNos As New StringBuilder

                ' Scans all 200 other-district slots and skips null or blank district numbers.
                ' Each district number is followed by its term flag, plus a space when that flag
                ' is non-blank. For example, "012" with flag "T" gives "012T ".
                For I = 0 To 199
                    If otherdist(I) IsNot Nothing AndAlso Trim(otherdist(I).DiNo) <> "" Then
                        DiNos.Append(otherdist(I).DiNo & otherdist(I).TermFlag)
                        If Trim(otherdist(I).TermFlag) <> "" Then
                            DiNos.Append(" ")
                        End If
                    End If
                Next


                ' The "This" boxes show the district totals and the "All" boxes show the overall
                ' totals, both straight from the loaded record.
                qtbDaysThis.Text = .DiTotalDays
                qtbHoursThis.Text = .DiTotalHours
                qtbGrossThis.Text = .DiTotalGross
                qtbDaysAll.Text = .TotalDays
                qtbHoursAll.Text = .TotalHours
                qtbGrossAll.Text = .TotalGross


                ' The five key comments are joined with single spaces, so blank comments still
                ' leave spaces between them.
                qlSubKeyComments.Text = .KeyComment1 & " " & _
                                        .KeyComment2 & " " & _
                                        .KeyComment3 & " " & _
                                        .KeyComment4 & " " & _
                                        .KeyComment5


                qlOthers.Text = Trim(.OtherComments)


            End With

        Catch ex As Exception

        Finally
            ' Reached even after the Return at zero records, so the flag is always cleared.
            _DisplayingData = False
        End Try

    End Sub

    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            ' Writes the name into the EmployeePanel item of the upper status strip. Any failure,
            ' such as a missing item, is ignored.
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception

        End Try
    End Sub

    Public Sub DisplayStatus(ByVal message As String)
        ' Logging has its own Try, so a logging error cannot stop the status message below.
        Try
            If STATUSLogging Then
                modGlobal.AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception

        End Try
        Try
            ' Without a status strip manager the message is only logged.
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception

        End Try
    End Sub

    Public ReadOnly Property IsDirty() As Boolean
        Get
            ' Read-only view of _Dirty, which the Dirty setter and the change handlers below
            ' maintain.
            Return _Dirty
        End Get
    End Property

    Private Sub GetUsersec()
        ' Only a security flag of exactly "W" allows changes. Any other value, including blanks,
        ' gives view-only mode.
        _CanChange = _MyLinkNode.SecurityFlag = "W"
        If _CanChange Then
            Mode = DATA_FORM_MODE.change_mode
        Else
            Mode = DATA_FORM_MODE.view_only_mode
        End If
        Dim secRec = _SecuritySettings("CARTSUB")
    End Sub

    ''' <summary>
    ''' Builds a new RetirementSubstitues from the grid and total boxes. It returns Nothing on any
    ''' error, such as a missing loaded record or more than 100 data rows.
    ''' </summary>
    Private Function GetData() As RetirementSubstitues

        Dim M As New RetirementSubstitues

        ' Commits the cell being edited, so that value is read below rather than the old one.
        qgSubs.EndEdit()

        Dim I As Integer
        Try

            I = 0

            ' There are always 100 blank slots. Only rows with data are packed into them, in grid
            ' order, so empty grid rows are dropped. A 101st data row fails on streams(100); the
            ' outer Catch then returns Nothing, so ValidateData fails and nothing is sent.
            Dim streams(99) As D_RCA_SUBS
            For K As Integer = 0 To 99
                streams(K) = New D_RCA_SUBS("")
            Next


            ' Totals are taken as typed in the text boxes, not recomputed from the grid rows.
            M.DiTotalDays = qtbDaysThis.Text
            M.DiTotalGross = qtbGrossThis.Text
            M.DiTotalHours = qtbHoursThis.Text
            M.TotalDays = qtbDaysAll.Text
            M.TotalGross = qtbGrossAll.Text
            M.TotalHours = qtbHoursAll.Text

            ' Comments and other districts cannot be edited here, so they are carried over from
            ' the record loaded by GetRecords. If none is loaded, this line throws and the method
            ' returns Nothing.
            M.KeyComment1 = _RetirementSubstitues.KeyComment1
            M.KeyComment2 = _RetirementSubstitues.KeyComment2
            M.KeyComment3 = _RetirementSubstitues.KeyComment3
            M.KeyComment4 = _RetirementSubstitues.KeyComment4
            M.KeyComment5 = _RetirementSubstitues.KeyComment5

            M.OtherComments = _RetirementSubstitues.OtherComments
            M.OtherDist = _RetirementSubstitues.OtherDist

            For Each row As DataGridViewRow In qgSubs.Rows
                Dim DT As Date = Nothing
                Dim RS As String = ""
                Dim AC As String = ""
                Dim RT As String = ""
                Dim RA As String = ""
                Dim UN As String = ""

                Try
                    Dim ROWNO As Integer = row.Index + 1
                    Dim AsString As String = ROWNO.ToString
                    ' The date is parsed only when it is non-blank and IsDate accepts it.
                    ' Otherwise DT keeps its default value.
                    If row.Cells("colDate").Value IsNot Nothing AndAlso Trim(row.Cells("colDate").Value.ToString) <> "" AndAlso IsDate(row.Cells("colDate").Value.ToString) Then
                        DT = CDate(row.Cells("colDate").Value.ToString)
                    End If
                    If row.Cells("colRS").Value IsNot Nothing Then
                        RS = row.Cells("colRS").Value.ToString
                        ' The retirement system and account are forced to two characters with "0"
                        ' as the fill character.
                        RS = GetFixedLengthString(RS, 2, "0"c)
                    End If
                    If row.Cells("colAC").Value IsNot Nothing Then
                        AC = Trim(row.Cells("colAC").Value.ToString)
                        AC = GetFixedLengthString(AC, 2, "0"c)
                    End If
                    If row.Cells("colRate").Value IsNot Nothing Then
                        RA = row.Cells("colRate").Value.ToString
                    End If
                    If row.Cells("colRT").Value IsNot Nothing Then
                        RT = row.Cells("colRT").Value.ToString
                        ' The rate type is forced to one character with space fill, and truncation
                        ' is allowed, so longer input is cut down.
                        RT = GetFixedLengthString(RT, 1, " "c, TruncateOK:=True)
                    End If
                    If row.Cells("colUnits").Value IsNot Nothing Then
                        UN = row.Cells("colUnits").Value.ToString
                    End If
                Catch ex As Exception
                End Try

                ' A row is kept if any field has content. Rows where every field is empty are
                ' skipped and do not use a slot.
                Dim HasData As Boolean = Not isZeroDate(DT) _
                        OrElse Trim(RS) <> "" _
                        OrElse Trim(AC) <> "" _
                        OrElse Trim(RA) <> "" _
                        OrElse Trim(RT) <> "" _
                        OrElse Trim(UN) <> ""

                If HasData Then
                    With streams(I)
                        .DrsDatePaid = DT
                        ' District, SSN and the fixed "0" SSN parts come from the current
                        ' employee, not from the grid.
                        .DrsDiSsn = _CurrentEmployee.District
                        .DrsPayName = ""
                        ' If Double.TryParse fails, it sets the rate to 0. Units below behave the
                        ' same way.
                        Double.TryParse(RA, .DrsRate)
                        .DrsRateType = RT
                        .DrsRetAc = AC
                        .DrsRetSystem = RS
                        .DrsSsn = _CurrentEmployee.SSN
                        .DrsSsn0 = "0"
                        .DrsSsn02 = "0"
                        .DrsSsn2 = _CurrentEmployee.SSN
                        Double.TryParse(UN, .DrsUnits)
                        'note: raw data not set: .DrsSysAcYr
                        I += 1
                    End With
                End If

            Next

            ' Capacity is preset to M.LENGTH. Only the filled slots are serialized, in the
            ' server's data format.
            Dim sb As New StringBuilder(M.LENGTH)

            ' With I = 2, only slots 0 and 1 are appended, so Records holds two serialized
            ' records.
            For K As Integer = 0 To I - 1
                sb.Append(streams(K).AsString(_MySocketProxy.ServerDataType))
            Next

            M.Records = sb.ToString

        Catch ex As Exception
            Return Nothing
        End Try

        Return M

    End Function


#End Region

#Region " Methods "

    '########################## METHODS ##########################

    Private Sub FormHolding(ByVal onhold As Boolean)

        ' Only the direct children of GroupBox1 whose Enabled state equals onhold are flipped. A
        ' hold disables the enabled ones, and a release enables every disabled one, whatever its
        ' state before the hold.
        For Each ctl As Control In GroupBox1.Controls
            If ctl.Enabled = onhold Then
                Try
                    ctl.Enabled = Not onhold
                Catch ex As Exception
                    'When it can't be set to True, nothing happens.
                End Try
            End If
        Next
        ' After a release, the toolbar and menu state is rebuilt from Mode, because the loop above
        ' does not touch those controls.
        If Not onhold Then
            SetFormMode()
        End If
    End Sub

    Private Sub SetFormMode()
        ' Only view-only and change modes are handled. Any other Mode leaves every control as it
        ' is. Get Records stays enabled in both modes.
        Select Case Mode
            Case DATA_FORM_MODE.view_only_mode

                tsbSave.Enabled = False
                tsbSaveClose.Enabled = False
                tsmSave.Enabled = False
                tsmSaveClose.Enabled = False

                qgSubs.Editable = False

                tsbGetRecords.Enabled = True
                tsbDeleteRow.Enabled = False
                tsbDeleteAll.Enabled = False

                tsmGetRecords.Enabled = True
                tsmDeleteRow.Enabled = False
                tsmDeleteAll.Enabled = False

            Case DATA_FORM_MODE.change_mode

                tsbSave.Enabled = True
                tsbSaveClose.Enabled = True
                tsmSave.Enabled = True
                tsmSaveClose.Enabled = True

                qgSubs.Editable = True

                tsbGetRecords.Enabled = True
                tsbDeleteRow.Enabled = True
                tsbDeleteAll.Enabled = True

                tsmGetRecords.Enabled = True
                tsmDeleteRow.Enabled = True
                tsmDeleteAll.Enabled = True

        End Select

    End Sub

    Private Sub btnSSN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub

    Private Sub ShowHideSSN()
        ' The SSN label's visibility and the button caption are switched together, so the caption
        ' always names the next action.
        If lblSSNCaption.Visible Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub

    Private Sub Form_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+H switches the required-field highlighting on or off at run time, independent of
        ' the start-up setting.
        If e.Control AndAlso e.KeyCode = Keys.H Then 'key combo to toggle the "required fields highlights"
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    Private Sub GetMyRequiredFields()
        ' The required controls are registered first. Highlighting then starts on or off according
        ' to the user setting.
        Dim tmpCtls() As Control = GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, tmpCtls)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' Returns visible top-level controls, excluding TELTANORLabel, whose string Tag trims to "R".
    ''' Controls inside containers are not searched. When nothing matches, it returns Nothing, not
    ''' an empty array.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()

        Dim retval() As Control = Nothing
        Dim cnt As Integer = 0
        For Each tmpCtl As Control In Me.Controls
            If tmpCtl.Tag IsNot Nothing AndAlso Not tmpCtl.GetType Is GetType(TELTANORSystem.GUI.Controls.TELTANORLabel) AndAlso tmpCtl.Visible Then
                If tmpCtl.Tag.GetType Is GetType(String) Then
                    If Trim(CStr(tmpCtl.Tag)) = "R" Then
                        ' The array grows one slot per match. With three matches it ends with
                        ' indexes 0 to 2.
                        ReDim Preserve retval(cnt)
                        retval(cnt) = tmpCtl
                        cnt += 1
                    End If
                End If
            End If
        Next
        Return retval

    End Function

    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            ' Falls back to the default description when no link node is set.
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If

    End Function

    Private Sub tsbGetRecords_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmGetRecords.Click, tsbGetRecords.Click
        ' When there are unsaved changes, the user must confirm. Declining leaves the grid and the
        ' dirty state as they are.
        If Dirty AndAlso Not ConfirmClose("", "Confirm Refresh ") Then Exit Sub
        Dirty = False
        GetRecords()
    End Sub

    Public Sub GetRecords()

        ' Dirty is cleared before loading and again in Finally, so the form always ends up clean
        ' after a refresh, even if the load fails.
        Dirty = False
        _GettingRecords = True
        Try

            ClearResults()

            ' The software date is fetched only once, when it is still zero.
            If isZeroDate(_SoftwareDate) Then
                GetSoftwareDate(_MySocketProxy, UserYear)
            End If

            ' The district is zero-padded to three characters for the query.
            Dim sDiNo As String = ZeroPad(_CurrentEmployee.District, 3)
            Dim sSSN As String = _CurrentEmployee.SSN

            'Query the back-end server

            Dim params As New GetRetirementSubstituesParms

            params.DiNo = sDiNo
            params.SSN = sSSN

            _RetirementSubstitues = GetRetirementSubstitues(_MySocketProxy, params)


            'Validate the return from the server
            If _RetirementSubstitues Is Nothing Then
                ' Exit Sub still runs the Finally block. The grid stays cleared when the server
                ' returns nothing.
                Exit Sub
            End If

            DisplayData()

        Catch ex As Exception
        Finally
            Dirty = False
            _GettingRecords = False
        End Try

    End Sub

    Private Sub ClearResults()
        qgSubs.Rows.Clear()
    End Sub

    Private Sub GetRetMaster()

        Dim tmpRetMaster As New RetMaster
        ' Skipped while a master search is already running, so two searches cannot share the
        ' handler and the flags.
        If Not (_IsSearching Or _IsProcessing) Then

            ' The search parameters are read, changed and then assigned back as a whole. Status is
            ' set to two spaces.
            Dim parms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
            parms.SSN = _CurrentEmployee.SSN
            parms.District = _CurrentEmployee.District
            parms.Status = "  "
            _RetMaster.SearchParms = parms

            Try

                ' The handler is attached before the search starts, so the completion notice
                ' cannot be missed. RetMasterDataRcvd detaches it.
                AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
                _IsSearching = True
                _IsProcessing = False

                StartProgress()
                _RetMaster.GetRecords(_MySocketProxy)

                'don't return until we are done loading the array.
                Do While (_IsSearching Or _IsProcessing)
                    ' Pumps UI messages until RetMasterDataRcvd clears both flags. This makes the
                    ' call wait for the results while the window keeps responding.
                    Application.DoEvents()
                Loop

            Catch ex As Exception
                ' On failure, the handler is detached and the results emptied. Clearing both flags
                ' ends any wait.
                RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
                ReDim _RetMasters(-1)
                _IsSearching = False
                _IsProcessing = False
            Finally
                CloseProgress()
            End Try

        End If

    End Sub

    Private Sub RetMasterDataRcvd()

        ' Detaching first makes the handler fire once per search.
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd

        ' _IsProcessing is raised before _IsSearching is cleared, so the wait loop in GetRetMaster
        ' keeps waiting through parsing.
        _IsProcessing = True
        _IsSearching = False

        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch ex As Exception
            ReDim _RetMasters(-1)
            _IsProcessing = False
            Exit Sub
        End Try

        'Load the results into the array.
        Dim I As Integer = 0
        ' The array is sized to the received count. Each string is parsed using the server's data
        ' format.
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        Dim D As TELTANORSystem.Databases.RETSYS.D_RET_MASTER
        For Each record As String In _RetMasterRecs
            D = New D_RET_MASTER
            D = D.FromString(record, _MySocketProxy.ServerDataType)
            _RetMasters(I) = D
            I += 1
        Next

        ' Clearing this last releases the wait loop in GetRetMaster.
        _IsProcessing = False

    End Sub

    Private Sub StartProgress()

        ' Switching to Blocks first lets Value reset to 0 before marquee mode starts.
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True

    End Sub

    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)

        Try
            tspProgress.Style = ProgressBarStyle.Blocks
            If Peg Then
                ' When Peg is True, which is the default, the bar is set full before it is hidden.
                tspProgress.Value = 100
            End If
            tspProgress.Visible = False
        Catch ex As Exception
            tspProgress.Visible = False
        End Try

    End Sub

    Private Sub qcbPseudo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Marks unsaved changes so that refresh and navigation ask for confirmation.
        ItemDirty = True
    End Sub

    Private Sub qtbUserNote_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ItemDirty = True
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        With qgSubs
            ' Edit and Delete Row need a current row, Delete All needs at least one row, and Add
            ' Row is always available.
            If .CurrentRow Is Nothing Then
                tscmEditRow.Enabled = False
                tscmAddRow.Enabled = True
                tscmDeleteRow.Enabled = False
                tscmDeleteAll.Enabled = .Rows.Count > 0
            Else
                tscmEditRow.Enabled = True
                tscmAddRow.Enabled = True
                tscmDeleteRow.Enabled = True
                tscmDeleteAll.Enabled = (.Rows.Count > 0)
            End If
        End With
    End Sub

    Private Sub tsmDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteRow.Click, tsbDeleteRow.Click, tscmDeleteRow.Click
        Try
            With qgSubs
                ' Does nothing without a current row. Errors from removal are ignored.
                If .CurrentRow Is Nothing Then Exit Sub
                .RemoveRow(qgSubs.CurrentRow)
            End With

        Catch ex As Exception
        End Try
    End Sub

    Private Sub tsmDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteAll.Click, tsbDeleteAll.Click, tscmDeleteAll.Click
        ' Clears only the grid. Nothing is sent to the server until a save.
        qgSubs.Rows.Clear()
    End Sub

    Private Sub tsmGridOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmGridOutput.Click, tsbGridOutput.Click
        qgSubs.OutputGrid()
    End Sub

    Private Sub tsmClearGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            qgSubs.ClearGrid()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub x()
        Try
            ' Builds a ZipCode from a fixed string and shows its text in a message box. Errors are
            ' ignored.
            Dim Z As New TELTANORSystem.ZipCode("12345-6789")
            MsgBox(Z.ToString)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsbLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmLast.Click, tsbLast.Click
        ShowLastEmployee()
    End Sub

    Private Sub tsbFirst_Click(sender As System.Object, e As System.EventArgs) Handles tsmFirst.Click, tsbFirst.Click
        ShowFirstEmployee()
    End Sub

    Private Sub tsbNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmNext.Click, tsbNext.Click
        ShowNextEmployee()
    End Sub

    Private Sub tsbPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrevious.Click, tsbPrevious.Click
        ShowPreviousEmployee()
    End Sub

    ''' <summary>
    ''' Navigation methods disable the menu and toolbar for the whole move, so no second command can
    ''' start mid-load.
    ''' </summary>
    Private Sub ShowFirstEmployee()
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False
        Dim CRNT As Integer = -1
        Dim IDX As Integer = -1
        ' Declining the confirmation re-enables the commands and leaves the current employee as it
        ' was.
        If Dirty AndAlso Not ConfirmClose("", "Confirm Navigation ") Then
            mnuMain.Enabled = True
            ToolStrip1.Enabled = True
            Exit Sub
        End If
        Dirty = False
        ' The Do loop runs once. Exit Do skips the rest, so the commands are always re-enabled
        ' below.
        Do

            If EmployeePoolArray Is Nothing Then
                Exit Do
            End If

            Try
                ' Finds the current employee by value in the pool. A failed lookup leaves CRNT at
                ' -1.
                CRNT = Array.IndexOf(EmployeePoolArray, (Employee.FromStructure(_CurrentEmployee)))
            Catch ex As Exception
                'an error can ocurr when the current employee is not in the collection, such as when tyhere are no employees
                ' (15332) and you press ctrl-next.  Expected IndexOutOfRange exception as result.
            End Try 'the current record number

            If CRNT < 0 Then 'means the record being viewed is not in the selection set
                Exit Do
            End If

            ' At index 0, there is nothing before the current employee, so nothing is reloaded.
            If CRNT = 0 Then 'is at the start of the list
                Exit Do
            End If

            IDX = 0

            If IDX < 0 Then Exit Do
            ' Loads the master records, then the employee fields, then the substitute records for
            ' the new current employee.
            CurrentEmployee = EDFromEmployeePoolArray(IDX)
            GetRetMaster()
            LoadEmpFields()
            GetRecords()

            Exit Do
        Loop
        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Activate()

    End Sub

    Private Sub ShowPreviousEmployee()
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False
        Dim CRNT As Integer = -1
        Dim IDX As Integer = -1
        If Dirty AndAlso Not ConfirmClose("", "Confirm Navigation ") Then
            mnuMain.Enabled = True
            ToolStrip1.Enabled = True
            Exit Sub
        End If
        Dirty = False
        Do

            If EmployeePoolArray Is Nothing Then
                Exit Do
            End If


            Try
                CRNT = Array.IndexOf(EmployeePoolArray, (Employee.FromStructure(_CurrentEmployee)))
            Catch ex As Exception
                'an error can ocurr when the current employee is not in the collection, such as when tyhere are no employees
                ' (15332) and you press ctrl-next.  Expected IndexOutOfRange exception as result.
            End Try 'the current record number

            If CRNT < 0 Then 'means the record being viewed is not in the selection set
                Exit Do
            End If

            If CRNT = 0 Then 'is at the start of the list
                Exit Do
            End If

            ' In a pool of 5 with the current employee at index 2, this moves to index 1.
            IDX = CRNT - 1

            If IDX < 0 Then Exit Do
            CurrentEmployee = EDFromEmployeePoolArray(IDX)
            GetRetMaster()
            LoadEmpFields()
            GetRecords()

            Exit Do
        Loop
        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Activate()

    End Sub

    Private Sub ShowLastEmployee()
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False
        Dim CRNT As Integer = -1
        Dim IDX As Integer = -1
        If Dirty AndAlso Not ConfirmClose("", "Confirm Navigation ") Then
            mnuMain.Enabled = True
            ToolStrip1.Enabled = True
            Exit Sub
        End If
        Dirty = False
        Do

            If EmployeePoolArray Is Nothing Then
                Exit Do
            End If


            Try
                CRNT = Array.IndexOf(EmployeePoolArray, (Employee.FromStructure(_CurrentEmployee)))
            Catch ex As Exception
                'an error can ocurr when the current employee is not in the collection, such as when tyhere are no employees
                ' (15332) and you press ctrl-next.  Expected IndexOutOfRange exception as result.
            End Try 'the current record number

            If CRNT < 0 Then 'means the record being viewed is not in the selection set
                Exit Do
            End If

            ' When the current employee is already last, Last does nothing. In a pool of 5 with
            ' the current employee at index 2, IDX becomes 4.
            If CRNT >= EmployeePoolArray.Length - 1 Then 'is at the end of the list
                Exit Do
            End If

            IDX = EmployeePoolArray.Length - 1 'is at the end of the list

            If IDX < 0 Then Exit Do
            CurrentEmployee = EDFromEmployeePoolArray(IDX)
            GetRetMaster()
            LoadEmpFields()
            GetRecords()

            Exit Do
        Loop
        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Activate()

    End Sub

    Private Sub ShowNextEmployee()
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False
        Dim CRNT As Integer = -1
        Dim IDX As Integer = -1
        If Dirty AndAlso Not ConfirmClose("", "Confirm Navigation ") Then
            mnuMain.Enabled = True
            ToolStrip1.Enabled = True
            Exit Sub
        End If
        Dirty = False
        Do

            If EmployeePoolArray Is Nothing Then
                Exit Do
            End If

            Try
                CRNT = Array.IndexOf(EmployeePoolArray, (Employee.FromStructure(_CurrentEmployee)))
            Catch ex As Exception
                'an error can ocurr when the current employee is not in the collection, such as when tyhere are no employees
                ' (15332) and you press ctrl-next.  Expected IndexOutOfRange exception as result.
            End Try 'the current record number

            If CRNT < 0 Then 'means the record being viewed is not in the selection set
                Exit Do
            End If

            ' The last index has no next employee. In a pool of 5, index 2 moves to index 3.
            If CRNT >= EmployeePoolArray.Length - 1 Then 'is at the end of the list
                Exit Do
            End If

            IDX = CRNT + 1

            If IDX < 0 Then Exit Do
            CurrentEmployee = EDFromEmployeePoolArray(IDX)
            GetRetMaster()
            LoadEmpFields()
            GetRecords()

            Exit Do
        Loop
        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        ' Returns focus to this form after the reload.
        Activate()

    End Sub

    Private Function EDFromEmployeePoolArray(IDX As Integer) As Employee.EMP_DATA
        ' Converts a pool entry back to the EMP_DATA structure used for CurrentEmployee.
        Return Employee.ToStructure(EmployeePoolArray(IDX))
    End Function

    Private Sub qcbOverride_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Marks the form dirty so that refresh and navigation ask for confirmation.
        Me.Dirty = True
    End Sub

    Private Sub qdpMembDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dirty = True
    End Sub

    Private Sub qmbControlHoursSTRS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dirty = True
    End Sub

#End Region

End Class
