' Validates one PERS transaction record field by field, sends pending transaction rows to the
' remote data service in batches, and moves between employees in the loaded pool while protecting
' unsaved edits. SaveData commits the grid edit and calls GetSaveData to fill _tempPERSTransData.
' It then sends the rows through EntryPoint._PERSData.Update. On success it clears _IsDirty and
' calls Search, so the grid is reloaded from the server. The four Show*Employee routines share one
' pattern: find the current employee in EmployeeLoader.EmployeePoolArray, choose a target index,
' offer a save when edits are pending outside browse mode, and only then assign CurrentEmployee.
' Status text goes through DisplayStatus to the strip manager created in SetUpStatusStrips; until
' that runs, DisplayStatus and DisplayMode write nothing to the strips.
Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.CONTROL_ARRAY_MODE
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Partial Friend Class frmPERSData_Developer
    Inherits System.Windows.Forms.Form

#Region " TextBox/ComboBox Control Array Handlers "




#End Region

#Region " Form Fields/Objects "

#End Region

#Region " Controls "

#End Region

#Region "Validation"

    ''' <summary>
    ''' Checks every rule and never stops at the first failure. Each failed rule appends its own
    ''' message to MsgOut. FieldName keeps the first failing field, which the caller can use to pick
    ''' a control. For example, Units 0 and pay code "x" give "Units out of range.  Pay code is
    ''' required.  " with FieldName "DptUnits".
    ''' </summary>
    Public Function ValidateData(dpt As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS, ByRef MsgOut As String, ByRef FieldName As String) As Boolean

        ' Both ByRef outputs are cleared first. Any text the caller passed in would otherwise make
        ' the final MsgOut = "" test return False.
        MsgOut = ""
        FieldName = ""

        ' validate the main fields for the form
        '-----------------------------------------
        'DptStatus, 
        'DptPersCoverageCode, DptUnits, DptRetBaseSalary, DptRetPayCode, DptRetGross, 
        'RetRate, RetContCode, RetContAmt, DptSurvBen, DptBoContCode, BoContAmt, DptWorkSched, 
        'DptServYear, DptServMonth, DptWrNo 


        If String.IsNullOrEmpty(dpt.DptStatus) OrElse CoreRoutines.BlankStringValue(dpt.DptStatus) OrElse (dpt.DptStatus <> "A" AndAlso dpt.DptStatus <> "I" AndAlso dpt.DptStatus <> "new") Then
            ' Accepts exactly "A", "I" or "new". Blank, Nothing and any other text fail. Because
            ' this is the first rule, FieldName can be set without the "only if still empty" guard
            ' used below.
            MsgOut &= "Status must be A or I.  "
            FieldName = "DptStatus"
        End If

        ' For this and the other code fields, the only check is that the value parses as a number.
        ' No list of allowed codes or range is applied.
        If IsNumeric(dpt.DptPersCoverageCode) = False Then
            MsgOut &= "Coverage code is always required.  "
            If FieldName = "" Then FieldName = "DptPersCoverageCode"
        End If

        ' Units must be strictly between 0 and 100000, so zero and negative units are rejected.
        If dpt.DptUnits <= 0 OrElse dpt.DptUnits >= 100000 Then
            MsgOut &= "Units out of range.  "
            If FieldName = "" Then FieldName = "DptUnits"
        End If

        ' Base salary may be zero but not negative, and must stay below 100000.
        If dpt.DptRetBaseSalary < 0 OrElse dpt.DptRetBaseSalary >= 100000 Then
            MsgOut &= "Pay Rate out of range.  "
            If FieldName = "" Then FieldName = "DptRetBaseSalary"
        End If

        If IsNumeric(dpt.DptRetPayCode) = False Then
            MsgOut &= "Pay code is required.  "
            If FieldName = "" Then FieldName = "DptRetPayCode"
        End If

        ' Gross earnings may be negative. Both limits are open, so -100000 and 100000 themselves
        ' fail.
        If dpt.DptRetGross <= -100000 OrElse dpt.DptRetGross >= 100000 Then
            MsgOut &= "Pay Earnings out of range.  "
            If FieldName = "" Then FieldName = "DptRetGross"
        End If

        ' The rate may be 0 up to, but not including, 10.
        If dpt.DptRetRate < 0 OrElse dpt.DptRetRate >= 10 Then
            MsgOut &= "Contributions Rate is out of range.  "
            If FieldName = "" Then FieldName = "DptRetRate"
        End If

        If IsNumeric(dpt.DptRetContCode) = False Then
            MsgOut &= "Contributions code is required.  "
            If FieldName = "" Then FieldName = "DptRetContCode"
        End If

        ' The pair check is skipped when the contribution amount, rate and employer amount are all
        ' zero. Because of the ElseIf, only one conflict is reported per pass. For example, with
        ' amount 50, rate 0 and employer amount 20, only the missing-rate message appears. The
        ' both-amounts message shows up after the rate is filled in.
        If Not (dpt.DptRetContAmt = 0 And dpt.DptRetRate = 0 And dpt.DptBoContAmt = 0) Then
            ' something is 0 and something isn't, so check them
            If dpt.DptRetContAmt <> 0 And dpt.DptRetRate = 0 Then
                MsgOut &= "Contribution rate is required if contribution amount is supplied.  "
                If FieldName = "" Then FieldName = "DptRetRate"
            ElseIf dpt.DptRetContAmt <> 0 And dpt.DptBoContAmt <> 0 Then
                MsgOut &= "Either Contribution amount OR employer amount can be supplied, but not both.  "
                If FieldName = "" Then FieldName = "DptRetContAmt"
            End If
        End If

        ' This range check is independent of the pair check above, so one contribution amount can
        ' produce two messages.
        If dpt.DptRetContAmt <= -100000 OrElse dpt.DptRetContAmt >= 100000 Then
            MsgOut &= "Contributions Amount out of range.  "
            If FieldName = "" Then FieldName = "DptRetContAmt"
        End If


        ' Survivor benefit uses the same 0 to below 10 range as the contribution rate.
        If dpt.DptSurvBen < 0 OrElse dpt.DptSurvBen >= 10 Then
            MsgOut &= "Survivor Benefit is out of range.  "
            If FieldName = "" Then FieldName = "DptSurvBen"
        End If

        If IsNumeric(dpt.DptBoContCode) = False Then
            MsgOut &= "Employer Code is required.  "
            If FieldName = "" Then FieldName = "DptBoContCode"
        End If

        If dpt.DptBoContAmt <= -100000 OrElse dpt.DptBoContAmt >= 100000 Then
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
        End If

        ' CInt is reached only after IsNumeric succeeds, so the conversion cannot fail on text.
        ' CInt rounds, so "12.4" becomes 12 and passes, while "12.6" becomes 13 and fails.
        If IsNumeric(dpt.DptServMonth) = False Then
            MsgOut &= "Service Month is required.  "
            If FieldName = "" Then FieldName = "DptServMonth"
        Else
            If CInt(dpt.DptServMonth) < 1 OrElse CInt(dpt.DptServMonth) > 12 Then
                MsgOut &= "Service Month is out of range.  "
                If FieldName = "" Then FieldName = "DptServMonth"
            End If
        End If

        If IsNumeric(dpt.DptWrNo) = False Then
            MsgOut &= "Warrant # is required.  "
            If FieldName = "" Then FieldName = "DptWrNo"
        End If

        ' True only when no rule appended a message.
        Return (MsgOut = "")

    End Function

#End Region

#Region "IDataForm Implementation"

    ''' <summary>
    ''' EndEdit runs first so a cell still being edited is committed before GetSaveData runs. When
    ''' GetSaveData returns False, nothing is sent, no status is shown, and _IsSaved keeps its
    ''' earlier value.
    ''' </summary>
    Public Sub SaveData(data As Object)

        qgRetTrans.EndEdit()
        Dim ret As Boolean

        If GetSaveData() Then
            Try
                ' The fields are filled in again before every Update call, so each batch carries
                ' the employee, the reporting period and its own record count.
                Dim dum As PERSTrans.PERSTransUpdateParms = Nothing
                Dim transData() As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS
                Dim ct As Integer = 0
                Dim i As Integer = 0
                ' More than 100 rows are sent in chunks of at most 100, each in a separate Update
                ' call. Exactly 100 rows go through the single-call branch. For example, 250 rows:
                ' ct goes 250 to 150 (100 sent), 150 to 50 (100 sent), then 50 to 0 (50 sent), for
                ' three calls.
                If _tempPERSTransData.Length > 100 Then
                    ct = _tempPERSTransData.Length
                    Do Until ct <= 0
                        If ct >= 100 Then
                            ' A new array is allocated on every pass, so the array handed to the
                            ' previous Update call is not overwritten by the next chunk.
                            ReDim transData(99)
                            ct -= 100
                        Else
                            ' The last, partial chunk is sized to the rows that remain.
                            ReDim transData(ct - 1)
                            ct = 0
                        End If
                        ' i is never reset, so each chunk continues copying where the previous
                        ' chunk stopped.
                        For j As Integer = 0 To transData.Length - 1
                            transData(j) = _tempPERSTransData(i)
                            i += 1
                        Next

                        With dum
                            .District = _CurrentEmployee.District
                            .EmployeeSSN = _CurrentEmployee.SSN
                            .ReportingPeriodMonthMM = Month()
                            .ReportingPeriodYearYYYY = qtxtYear.Text
                            .RecCount = transData.Length
                        End With
                        ' Sending stops at the first batch that fails and ret stays False. Batches
                        ' already accepted are not resent or undone.
                        ret = EntryPoint._PERSData.Update(EntryPoint._MySocketProxy, dum, transData)
                        If ret = False Then
                            Exit Do
                        End If
                    Loop
                Else
                    ' The single-call path covers 100 rows or fewer, and RecCount equals the full
                    ' array length.
                    With dum
                        .District = _CurrentEmployee.District
                        .EmployeeSSN = _CurrentEmployee.SSN
                        .ReportingPeriodMonthMM = Month()
                        .ReportingPeriodYearYYYY = qtxtYear.Text
                        .RecCount = _tempPERSTransData.Length
                    End With
                    ret = EntryPoint._PERSData.Update(EntryPoint._MySocketProxy, dum, _tempPERSTransData)
                End If
            Catch ex As Exception
                ' An error after a batch that succeeded must not leave ret True. Batches sent
                ' before the error are not undone.
                ret = False
                MessageBox.Show(ex.Message, "PERS Transactions Update", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            ' _IsSaved records the outcome. The navigation routines read it right after calling
            ' SaveData to decide whether to leave the employee.
            _IsSaved = ret
            If ret Then
                _IsDirty = False
                DisplayStatus("Update Succeeded")
                MessageBox.Show("Update Succeeded", "PERS Transactions Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ' Reloading through Search makes the grid show the rows as stored after the
                ' update, not the rows as edited.
                Search()

            Else
                DisplayStatus("Update Failed")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The caller is stored before Close, so it is already set when the form's closing events run.
    ''' </summary>
    Public Sub CloseForm(caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub


    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

    ''' <summary>
    ''' Shows the text for the current Mode in the mode panel. Does nothing until the status strip
    ''' manager exists.
    ''' </summary>
    Public Sub DisplayMode()
        If Not _SSManager Is Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If
    End Sub

    ''' <summary>
    ''' The grid is cleared first so rows from the previous employee never stay next to the new
    ''' ones. The master record is loaded before the employee fields, and a new row is prepared at
    ''' the end.
    ''' </summary>
    Public Sub DisplayData()

        qgRetTrans.Rows.Clear()

        'create and class variable to hold the returned RetiremenMaster object
        GetRetMaster()

        LoadEmpFields()

        qgRetTrans.Editable = True

        InitNewRow(0)

    End Sub
    ''' <summary>
    ''' Any error is swallowed. That includes the case where the manager is not created yet or the
    ''' "EmployeePanel" item added in SetUpStatusStrips is missing.
    ''' </summary>
    Private Sub DisplayEmployeeName(EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Logging and the on-screen status are in separate Try blocks, so a logging failure does not
    ''' stop the message from being shown.
    ''' </summary>
    Public Sub DisplayStatus(message As String)
        Try
            If STATUSLogging = True Then
                AppendToSTATUSLog(message, Name)
            End If
        Catch ex As Exception

        End Try
        Try
            If _SSManager Is Nothing Then
                Exit Sub
            End If
            _SSManager.setStatusMessage(message)
        Catch ex As Exception

        End Try
    End Sub

    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property

#End Region

#Region " Navigation Controls "

    ''' <summary>
    ''' Acts only when this form's year and month already match the period being reported. The month
    ''' is read from the first two characters of the combo text, so text beginning "03" compares as
    ''' 3. Any failure, including non-numeric text, simply leaves the form unchanged.
    ''' </summary>
    Public Sub ReportingPeriodWasUpdated(fullyear As Integer, month As Integer)
        Try
            If IsNumeric(qtxtYear.Text) = False Then Exit Sub
            If IsNumeric(Microsoft.VisualBasic.Left(qcboMonth.Text, 2)) = False Then Exit Sub
            If CInt(Microsoft.VisualBasic.Left(qcboMonth.Text, 2)) <> month Then Exit Sub

            Dim year As Integer = CInt(qtxtYear.Text)

            ' Only a short year below 100 or a year after 1900 is expanded with getFullYear. For
            ' example, 24 or 2024 passes this test, while 500 does not. The month handler is
            ' re-run only when the expanded year equals fullyear.
            If (year < 100 Or year > 1900) Then
                qtxtYear.Text = CoreRoutines.getFullYear(qtxtYear.Text)
                If CInt(qtxtYear.Text) = fullyear Then
                    Try
                        qcboMonth_SelectionChangeCommitted(Nothing, New EventArgs)
                    Catch ex As Exception

                    End Try
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Both toolstrips are disabled for the whole move so a second click cannot start another one.
    ''' The position comes from Array.IndexOf, which compares with Employee equality. If the
    ''' employee is not found, nIndex stays -1 and nothing moves. The target is index 0, so an
    ''' employee who is already first is not reloaded.
    ''' </summary>
    Private Sub ShowFirstEmployee()

        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False

        Dim nIndex As Integer = -1
        Dim nNewIndex As Integer = -1
        If Not (EmployeeLoader.EmployeePoolArray Is Nothing) Then
            Try
                nIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception

            End Try

            If (nIndex >= 0) Then

                If (nIndex <> 0) Then
                    nNewIndex = 0

                    ' Browse mode allows no edits, so the unsaved-changes prompt is offered only
                    ' in the other modes.
                    If (Mode <> DATA_FORM_MODE.BROWSE_MODE) Then

                        If (_IsDirty) Then
                            Dim res As DialogResult
                            res = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            If (res = DialogResult.Yes) Then
                                SaveData(Nothing)
                                If (_IsSaved) Then
                                    'ok save was made
                                Else
                                    'stay on this employee when the save fails
                                    nNewIndex = -1
                                End If
                            ElseIf (res = DialogResult.Cancel) Then
                                'cancel the move
                                nNewIndex = -1
                            Else
                                ' Answering No discards the edits: the dirty flag is cleared so
                                ' later checks do not prompt again, and the move goes ahead.
                                ResetDirtyFlag()
                            End If
                        End If
                    End If
                End If
            End If

            ' Any path that cancelled the move or failed the save has reset nNewIndex to -1.
            If (nNewIndex >= 0) Then
                CurrentEmployee = EDFromEmployeePoolArray(nNewIndex)
            End If
        End If

        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True

        ' Brings focus back to this form after a message box or a reload.
        Me.Activate()

    End Sub
    ''' <summary>
    ''' Same flow as ShowFirstEmployee, but the target is one position earlier. It does nothing at
    ''' index 0.
    ''' </summary>
    Private Sub ShowPreviousEmployee()
        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False

        Dim nIndex As Integer = -1
        Dim nNewIndex As Integer = -1
        If Not (EmployeeLoader.EmployeePoolArray Is Nothing) Then
            Try
                nIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception

            End Try

            If (nIndex >= 0) Then

                If (nIndex <> 0) Then
                    nNewIndex = nIndex - 1

                    If (Mode <> DATA_FORM_MODE.BROWSE_MODE) Then

                        If (_IsDirty) Then
                            Dim res As DialogResult
                            res = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            If (res = DialogResult.Yes) Then
                                SaveData(Nothing)
                                If (_IsSaved) Then
                                    'ok save was made
                                Else
                                    'stay on this employee when the save fails
                                    nNewIndex = -1
                                End If
                            ElseIf (res = DialogResult.Cancel) Then
                                'cancel the move
                                nNewIndex = -1
                            Else
                                ResetDirtyFlag()
                            End If
                        End If
                    End If
                End If
            End If

            If (nNewIndex >= 0) Then
                CurrentEmployee = EDFromEmployeePoolArray(nNewIndex)
            End If
        End If

        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True

        Me.Activate()
    End Sub
    ''' <summary>
    ''' Same flow as ShowFirstEmployee, but the target is the last pool index. It does nothing when
    ''' the employee is already last.
    ''' </summary>
    Private Sub ShowLastEmployee()
        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False

        Dim nIndex As Integer = -1
        Dim nNewIndex As Integer = -1
        If Not (EmployeeLoader.EmployeePoolArray Is Nothing) Then
            Try
                nIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception

            End Try

            If (nIndex >= 0) Then

                If (nIndex < EmployeeLoader.EmployeePoolArray.Length - 1) Then
                    nNewIndex = EmployeeLoader.EmployeePoolArray.Length - 1

                    If (Mode <> DATA_FORM_MODE.BROWSE_MODE) Then

                        If (_IsDirty) Then
                            Dim res As DialogResult
                            res = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            If (res = DialogResult.Yes) Then
                                SaveData(Nothing)
                                If (_IsSaved) Then
                                    'ok save was made
                                Else
                                    'stay on this employee when the save fails
                                    nNewIndex = -1
                                End If
                            ElseIf (res = DialogResult.Cancel) Then
                                'cancel the move
                                nNewIndex = -1
                            Else
                                ResetDirtyFlag()
                            End If
                        End If
                    End If
                End If
            End If

            If (nNewIndex >= 0) Then
                CurrentEmployee = EDFromEmployeePoolArray(nNewIndex)
            End If
        End If

        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True

        Me.Activate()
    End Sub
    ''' <summary>
    ''' Same flow as ShowFirstEmployee, but the target is one position later. The bound check
    ''' prevents stepping past the end of the pool.
    ''' </summary>
    Private Sub ShowNextEmployee()
        tlStrpAc.Enabled = False
        ToolStrip1.Enabled = False

        Dim nIndex As Integer = -1
        Dim nNewIndex As Integer = -1
        If Not (EmployeeLoader.EmployeePoolArray Is Nothing) Then
            Try
                nIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception

            End Try

            If (nIndex >= 0) Then

                If (nIndex < EmployeeLoader.EmployeePoolArray.Length - 1) Then
                    nNewIndex = nIndex + 1

                    If (Mode <> DATA_FORM_MODE.BROWSE_MODE) Then

                        If (_IsDirty) Then
                            Dim res As DialogResult
                            res = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                            If (res = DialogResult.Yes) Then
                                SaveData(Nothing)
                                If (_IsSaved) Then
                                    'ok save was made
                                Else
                                    'stay on this employee when the save fails
                                    nNewIndex = -1
                                End If
                            ElseIf (res = DialogResult.Cancel) Then
                                'cancel the move
                                nNewIndex = -1
                            Else
                                ResetDirtyFlag()
                            End If
                        End If
                    End If
                End If
            End If

            If (nNewIndex >= 0) Then
                CurrentEmployee = EDFromEmployeePoolArray(nNewIndex)
            End If
        End If

        tlStrpAc.Enabled = True
        ToolStrip1.Enabled = True

        Me.Activate()
    End Sub

    ''' <summary>
    ''' Prints the form itself through the shared form printer.
    ''' </summary>
    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub


    ''' <summary>
    ''' Each call pairs a menu item with its matching toolbar button and one icon key, so both entry
    ''' points for an action share an icon.
    ''' </summary>
    Private Sub SetupMenuIcons()
        Call SetupMenuAndButton(tsmSave, tsbSave, "icoDISJ24", Nothing)
        Call SetupMenuAndButton(tsmSaveClose, tsbSaveClose, "icoFOLDERANDDISK24", Nothing)
        Call SetupMenuAndButton(tsmSearch, tsbSearch, "icoBINOCULR24", Nothing)
        Call SetupMenuAndButton(tsmClearRow, tsbClearRow, "icoERASE24", Nothing)
        Call SetupMenuAndButton(tsmPrint, tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        Call SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        Call SetupMenuAndButton(tsmFirst, tsbFirst, "icoSTART24", Nothing)
        Call SetupMenuAndButton(tsmPrevious, tsbPrevious, "icoPREVIOUS24", Nothing)
        Call SetupMenuAndButton(tsmNext, tsbNext, "icoNEXT24", Nothing)
        Call SetupMenuAndButton(tsmLast, tsbLast, "icoLAST24", Nothing)
        Call SetupMenuAndButton(tsmStopSearching, tsbStopSearching, "icoALARM24", Nothing)
    End Sub

#End Region

#Region " Other Control Array Setups "

    ''' <summary>
    ''' The list is cleared first so a repeat call does not add duplicates. Each entry shows
    ''' GetGenderDescription's text and keeps the raw code as its value.
    ''' </summary>
    Private Sub SetupGender()
        qcboGender.Items.Clear()

        Array.ForEach(Of String)(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray(), Sub(s As String)
                                                                                                  qcboGender.AddItem(GetGenderDescription(s), s)
                                                                                              End Sub)
    End Sub

#End Region

#Region " Status Strips "

    ''' <summary>
    ''' Creates the manager, then rebuilds the upper strip so the employee name panel comes first,
    ''' followed by the message, progress and mode panels. The mode text starts as "Change" to match
    ''' the CHANGE_MODE passed in.
    ''' </summary>
    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORStatusStripManager(Me)
        Call _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True,
                          TELTANORStatusStripMode.DATA_ENTRY,
                          DATA_FORM_MODE.CHANGE_MODE)


        'in upper status strip message panel, progress bar panel and change follow each other
        Try
            Dim MessagePanel As ToolStripItem = _SSManager.MessagePanel
            Dim ProgressbarPanel As ToolStripItem = _SSManager.ProgressbarPanel
            Dim DataAccessModePanel = _SSManager.DataAccessModePanel  'change pnl

            ' Adding text to a StatusStrip's items creates a ToolStripStatusLabel, which is why
            ' the TryCast calls below can set its borders.
            Dim EmployeePanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(EmployeePanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(EmployeePanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            EmployeePanel.DisplayStyle = ToolStripItemDisplayStyle.Text
            EmployeePanel.Name = "EmployeePanel"
            EmployeePanel.AutoSize = True
            EmployeePanel.Font = New Font("Tahoma", 8.25F, FontStyle.Bold)
            EmployeePanel.Text = "Employee Name"

            ' The existing panels were captured in locals above, so they can be added back after
            ' the collection is cleared.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(EmployeePanel)

            _SSManager.UpperStatusStrip.Items.Add(MessagePanel)
            _SSManager.UpperStatusStrip.Items.Add(ProgressbarPanel)
            _SSManager.UpperStatusStrip.Items.Add(DataAccessModePanel)

        Catch ex As Exception

        End Try

        _SSManager.DataAccessModePanel.Text = "Change"

        ' The progress bar starts hidden. In Marquee style it animates continuously and does not
        ' use Value or Step.
        tspProgress = _SSManager.ProgressbarPanel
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

        'make the statusstrip background blue
        Me._SSManager.LowerStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)
        Me._SSManager.UpperStatusStrip.BackColor = Color.FromArgb(255, 181, 207, 248)


    End Sub

#End Region

#Region " Data Loading "


    ''' <summary>
    ''' Builds "Last, First" from trimmed names and adds " M" only when the trimmed middle initial
    ''' is not blank.
    ''' </summary>
    Private Function getDisplayedName(emp As Employee) As String
        'return string
        Dim strRet As StringBuilder = New StringBuilder()

        'get the name
        strRet.Append(Trim(emp.LastName))
        strRet.Append(",")
        strRet.Append(Space(1))
        strRet.Append(Trim(emp.FirstName))
        If Trim(emp.MiddleInitial) <> "" Then
            strRet.Append(Space(1))
            strRet.Append(Trim(emp.MiddleInitial))
        End If


        'return name
        Return strRet.ToString
    End Function

#End Region

#Region " Security "

    ''' <summary>
    ''' Init and change modes both enable saving and grid editing. Browse mode disables both. Any
    ''' other mode leaves the controls as they are.
    ''' </summary>
    Private Sub EnableSave()
        Select Case Mode

            Case DATA_FORM_MODE.INIT_MODE
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True
                qgRetTrans.ReadOnly = False
            Case DATA_FORM_MODE.CHANGE_MODE
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True
                qgRetTrans.ReadOnly = False
            Case DATA_FORM_MODE.BROWSE_MODE
                tsmSave.Enabled = False
                tsbSave.Enabled = False
                tsmSaveClose.Enabled = False
                tsbSaveClose.Enabled = False
                qgRetTrans.ReadOnly = True
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' True disables the navigation items. The Options and Window menus are switched with the four
    ''' move buttons and their menu items.
    ''' </summary>
    Private Sub EnableDisableEmployeeNavigation(disable As Boolean)

        tsmOptions.Enabled = Not disable
        tsmFirst.Enabled = Not disable
        tsmPrevious.Enabled = Not disable
        tsmNext.Enabled = Not disable
        tsmLast.Enabled = Not disable

        tsbFirst.Enabled = Not disable
        tsbPrevious.Enabled = Not disable
        tsbNext.Enabled = Not disable
        tsbLast.Enabled = Not disable

        tsmWindow.Enabled = Not disable

    End Sub

#End Region

#Region " Menu and Toolbar "

    ''' <summary>
    ''' Invalid month or year loads a single empty record, so the grid is cleared and no progress
    ''' bar is started. SearchParms is set on the shared EntryPoint._PERSData object before
    ''' GetPERSTransRecord, which is called without parameters, so this order matters.
    ''' </summary>
    Private Sub Search()
        ' the search button causes the DatagridNet to be populated from the rdes
        'Validate the month and year

        If ValidateMonthYear() = False Then
            ReDim _PERSTransData(0)
            LoadPersTransFields()
            Exit Sub
        End If

        Dim parms As PERSTrans.PERSTransSearchParms = Nothing
        Try

            ' Paired with CloseProgress(True) after the Try block, which is reached whether or not
            ' an exception was caught.
            StartProgress()

            'search
            'populate the instance
            With parms
                .District = _CurrentEmployee.District
                ' The employee SSN is passed as the transaction ID key, together with the district
                ' and the service period taken from the form.
                .PERSTransID = _CurrentEmployee.SSN
                .ServicePeriodMonthMM = Month()
                .ServicePeriodYearYYYY = qtxtYear.Text
                .Status = ""
            End With

            EntryPoint._PERSData.SearchParms = parms

            'populate the array

            Try
                _PERSTransData = EntryPoint._PERSData.GetPERSTransRecord(EntryPoint._MySocketProxy)
            Catch ex As Exception
                ' After a failed fetch, a one-element array is put in place so LoadPersTransFields
                ' always receives an array.
                ReDim _PERSTransData(0)
                DisplayStatus("Search Failed: " & ex.Message)
            End Try

            'populate the Grid

            LoadPersTransFields()


        Catch ex As Exception
            ' Catches failures outside the fetch itself, such as building the parameters or
            ' loading the grid, and reports them the same way.
            DisplayStatus("Search Failed: " & ex.Message)
        End Try

        ' Runs even when the search throws. A failed fetch leaves one empty record, so the grid is
        ' cleared rather than showing the earlier data.
        CloseProgress(True)
    End Sub


#End Region

#Region " Form Loading "

#End Region

End Class
