' Copies the on-screen retirement control fields and payroll-code grid rows into an RCAControl
' record, loads that record from the server, and switches the form between browse and edit states.
' GetRecords stores the fetched record in _ControlRec and shows it. GetData later writes the
' screen values back onto that same object, so fields the form never touches keep their loaded
' values. GetRetMaster and RetMasterDataRcvd share the _IsSearching and _IsProcessing flags, and
' the caller polls until the callback clears them. Required-field highlighting is registered once
' by GetMyRequiredFields and then toggled with Ctrl+H through _PinkON.
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Friend Class frmCARTCTL
    Inherits System.Windows.Forms.Form

    '******************************************************************************************************
    '*** Gather Data from form
    '*** Code for current form - custom
    '******************************************************************************************************
    Private Function GetData() As RCAControl
        ' A new record built for the server's data type is only used when nothing has been loaded
        ' yet; otherwise it is replaced by _ControlRec below, and every assignment lands on the
        ' loaded object.
        Dim l_C As New RCAControl(_MySocketProxy.ServerDataType)

        ' Commits any grid cell still in edit mode so that GetCellValue below reads the typed
        ' value rather than the old one.
        qgPayrollCodes.EndEdit()

        Try
            ' Moving focus to another control and pumping messages lets the previously focused
            ' input finish its leave and validation handling before its value is read; any failure
            ' here is ignored.
            qtbPaybacks.Focus()
            Application.DoEvents()
        Catch ex As Exception
            Dim ss = ex.Message
        End Try

        If _ControlRec IsNot Nothing Then
            l_C = _ControlRec
        End If

        Try
            With l_C
                .ControlJcName = qtbJobCodeName.Text
                .ControlJobCode = qtbJobCodeNo.Text
                .ControlKeyComm1 = qtbKeyComment1.Text
                .ControlKeyComm2 = qtbKeyComment2.Text
                .ControlKeyComm3 = qtbKeyComment3.Text
                .ControlKeyComm4 = qtbKeyComment4.Text
                .ControlKeyComm5 = qtbKeyComment5.Text
                .ControlOtherComms = qtbOtherComms.Text
                .ControlPosName = qtbPositionName.Text
                .ControlPosNo = qtbPositionNo.Text
                ' Only the first character of the combo text is kept, so a text starting with "Y"
                ' stores "Y" and an empty text stores an empty string; the same value is copied
                ' into RcmMr87Flag below.
                .Mr87Found = Mid(qcbMR87.Text, 1, 1)

                ' The edits below are made on the local l_Rec and only reach the control record
                ' when it is assigned back after the With block.
                Dim l_Rec As D_RCA_CONTROL = .RCACONTROLRec
                With l_Rec
                    .RcmDiSsn = qtxtDistrict.Text
                    .RcmLeaveAbsenceEndDate = qdpLeaveAbsenceEndDate.DateOnScreen
                    .RcmLeaveAbsenceStartDate = qdpLeaveAbsenceStartDate.DateOnScreen
                    .RcmMemberDate = qdpMembDate.DateOnScreen
                    .RcmMr87Flag = l_C.Mr87Found
                    .RcmOverrideFlag = Mid(qcbOverride.Text, 1, 1)
                    ' On a value that does not parse, TryParse writes 0 into the field, so a blank
                    ' amount is saved as 0 rather than keeping the loaded value.
                    Double.TryParse(qmbAmount.FormattedValue, .RcmPaybackAmount)
                    .RcmPaybackEndDate = qdpPaybackEndDate.DateOnScreen
                    .RcmPaybackStartDate = qdpPaybackStartDate.DateOnScreen
                    ' Non-numeric or empty text gives 0 paybacks, by the same TryParse rule as the
                    ' amounts.
                    Integer.TryParse(qtbPaybacks.Text, .RcmPaybacks)
                    Double.TryParse(qmbControlHoursPERS.FormattedValue, .RcmPersControlHours)
                    Double.TryParse(qmbControlHoursSTRS.FormattedValue, .RcmStrsControlHours)
                    .RcmRetireDate = qdpRetireDate.DateOnScreen

                    Try
                        ' A numeric selected value is converted to Integer and formatted by
                        ' GetFixedLengthString to length 2 with "0" as the fill; no selection or a
                        ' non-numeric value stores an empty string, and an exception leaves the
                        ' field unchanged.
                        If Not qcbRetSysMemberCode.SelectedValue Is Nothing AndAlso IsNumeric(qcbRetSysMemberCode.SelectedValue.ToString()) Then
                            .RcmRetSystem = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(CInt(qcbRetSysMemberCode.SelectedValue.ToString()), 2, "0"c, False)
                        Else
                            .RcmRetSystem = ""
                        End If
                    Catch ex As Exception

                    End Try
                    ' Both SSN fields take the current employee's SSN, while the two "0" fields
                    ' are always set to the literal "0".
                    .RcmSsn = Me._CurrentEmployee.SSN
                    .RcmSsn0 = "0"
                    .RcmSsn02 = "0"
                    .RcmSsn2 = Me._CurrentEmployee.SSN
                    .RcmYrNo = TELTANORClass.UserYear
                End With
                ' Stores the edited copy back on the control record; without this the field
                ' assignments above would be lost.
                .RCACONTROLRec = l_Rec
                ' The code table is created on first use so that the indexed assignments below
                ' have a table to write into.
                If .RCACONTROLPRLCodeTable Is Nothing Then
                    .RCACONTROLPRLCodeTable = New RCAControlPRLCodeTable
                End If

                'get all pseudocodes for current  retsys
                Dim dtPseudoCodes As DataTable = GetPseudocodesForCurrentRetsys(_CurrentRS)

                Dim _noPseudoCodesForCurrentRetsys As Boolean = If(dtPseudoCodes Is Nothing, True, dtPseudoCodes.Rows.Count = 0)
                Dim _nonBlankPyPseudoIndex As Integer = 0

                ' Every slot from 0 to _C_COLPAYTYPE7INDEX is reset to an empty code entry and
                ' pseudo entry first. Slots past the last non-blank grid row therefore end up
                ' blank instead of keeping entries from the loaded record.
                For i = 0 To _C_COLPAYTYPE7INDEX
                    .RCACONTROLPRLCodeTable(i) = New RCAControlPRLCodeEntry
                    .RCACONTROLPRLCodeTable.PseudoCodeEntry(i) = New RCAControlPseudoCodeEntry
                Next

                'populate control table object from data grid rows
                'then get the pseudo-table row for each  pseudocode
                For RowIndex As Integer = 0 To _C_COLPAYTYPE7INDEX
                    ' The grid may have fewer rows than there are slots; reading stops at its last
                    ' row.
                    If qgPayrollCodes.Rows.Count <= RowIndex Then Exit For
                    ' Rows whose pseudo-code cell is null, DBNull or blank take no slot, so filled
                    ' rows are packed. For example, with rows 0 and 2 filled and row 1 blank, they
                    ' land in slots 0 and 1 with PtSeqNo 1 and 2.
                    If qgPayrollCodes.GetCellValue(_C_COLPSEUDOINDEX, RowIndex) IsNot Nothing AndAlso qgPayrollCodes.GetCellValue(_C_COLPSEUDOINDEX, RowIndex) IsNot DBNull.Value AndAlso Trim(qgPayrollCodes.GetCellValue(_C_COLPSEUDOINDEX, RowIndex).ToString()) <> "" Then
                        Try
                            'grid is not empty for this row
                            _nonBlankPyPseudoIndex = _nonBlankPyPseudoIndex + 1
                            Dim CodeEntry As New RCAControlPRLCodeEntry
                            Dim _pyPseudoCode As String = Trim(qgPayrollCodes.GetCellValue(_C_COLPSEUDOINDEX, RowIndex).ToString())
                            CodeEntry.PyPseudoCode = _pyPseudoCode
                            ' PtSeqNo is the 1-based count of non-blank rows so far, and the slot
                            ' used below is PtSeqNo - 1.
                            CodeEntry.PtSeqNo = _nonBlankPyPseudoIndex
                            ' All four audit values share one Try, so if a conversion fails, the
                            ' values after it, including Changed, keep the defaults of the new
                            ' entry.
                            Try
                                CodeEntry.PtAuditTime = CInt(qgPayrollCodes.GetCellValue(_C_COLREALAUDITTIMEINDEX, RowIndex))
                                CodeEntry.PtAuditDate = StringToDate(qgPayrollCodes.GetCellValue(_C_COLAUDITDATEINDEX, RowIndex).ToString())
                                CodeEntry.PtAuditId = qgPayrollCodes.GetCellValue(_C_COLAUDITIDINDEX, RowIndex).ToString().Trim()
                                ' A row counts as changed only when the cell holds exactly "Y"
                                ' after trimming; any other text, including "y", gives False.
                                If qgPayrollCodes.GetCellValue(_C_COLCHANGEDINDEX, RowIndex).ToString().Trim() = "Y" Then
                                    CodeEntry.Changed = True
                                Else
                                    CodeEntry.Changed = False
                                End If
                            Catch excAuditinfo As Exception
                            End Try


                            ' The four stat deduction columns are copied only when they are non-blank;
                            ' otherwise the profile keeps its default.
                            If qgPayrollCodes.GetCellValue(_C_COLSTATDED1INDEX, RowIndex) IsNot Nothing AndAlso qgPayrollCodes.GetCellValue(_C_COLSTATDED1INDEX, RowIndex) IsNot DBNull.Value AndAlso Trim(qgPayrollCodes.GetCellValue(_C_COLSTATDED1INDEX, RowIndex).ToString()) <> "" Then
                                CodeEntry.PtStatDedProfile1 = qgPayrollCodes.GetCellValue(_C_COLSTATDED1INDEX, RowIndex).ToString()
                            End If
                            If qgPayrollCodes.GetCellValue(_C_COLSTATDED2INDEX, RowIndex) IsNot Nothing AndAlso qgPayrollCodes.GetCellValue(_C_COLSTATDED2INDEX, RowIndex) IsNot DBNull.Value AndAlso Trim(qgPayrollCodes.GetCellValue(_C_COLSTATDED2INDEX, RowIndex).ToString()) <> "" Then
                                CodeEntry.PtStatDedProfile2 = qgPayrollCodes.GetCellValue(_C_COLSTATDED2INDEX, RowIndex).ToString()
                            End If
                            If qgPayrollCodes.GetCellValue(_C_COLSTATDED3INDEX, RowIndex) IsNot Nothing AndAlso qgPayrollCodes.GetCellValue(_C_COLSTATDED3INDEX, RowIndex) IsNot DBNull.Value AndAlso Trim(qgPayrollCodes.GetCellValue(_C_COLSTATDED3INDEX, RowIndex).ToString()) <> "" Then
                                CodeEntry.PtStatDedProfile3 = qgPayrollCodes.GetCellValue(_C_COLSTATDED3INDEX, RowIndex).ToString()
                            End If
                            If qgPayrollCodes.GetCellValue(_C_COLSTATDED4INDEX, RowIndex) IsNot Nothing AndAlso qgPayrollCodes.GetCellValue(_C_COLSTATDED4INDEX, RowIndex) IsNot DBNull.Value AndAlso Trim(qgPayrollCodes.GetCellValue(_C_COLSTATDED4INDEX, RowIndex).ToString()) <> "" Then
                                CodeEntry.PtStatDedProfile4 = qgPayrollCodes.GetCellValue(_C_COLSTATDED4INDEX, RowIndex).ToString()
                            End If
                            ' Both limits start at 0.0 and stay there when the cell is blank or
                            ' does not parse, so such rows are saved with 0 for max pay rate and
                            ' max earnings.
                            Dim dblMaxPayRate As Double = 0.0
                            Dim dblMaxEarnings As Double = 0.0
                            If qgPayrollCodes.GetCellValue(_C_COLRETBASEINDEX, RowIndex) IsNot Nothing AndAlso qgPayrollCodes.GetCellValue(_C_COLRETBASEINDEX, RowIndex) IsNot DBNull.Value AndAlso Trim(qgPayrollCodes.GetCellValue(_C_COLRETBASEINDEX, RowIndex).ToString()) <> "" Then
                                Double.TryParse(qgPayrollCodes.GetCellValue(_C_COLRETBASEINDEX, RowIndex).ToString(), dblMaxPayRate)
                            End If
                            CodeEntry.PtMaxPayRate = dblMaxPayRate
                            dblMaxPayRate = 0.0
                            If qgPayrollCodes.GetCellValue(_C_COLEARNINGSINDEX, RowIndex) IsNot Nothing AndAlso qgPayrollCodes.GetCellValue(_C_COLEARNINGSINDEX, RowIndex) IsNot DBNull.Value AndAlso Trim(qgPayrollCodes.GetCellValue(_C_COLEARNINGSINDEX, RowIndex).ToString()) <> "" Then
                                Double.TryParse(qgPayrollCodes.GetCellValue(_C_COLEARNINGSINDEX, RowIndex).ToString(), dblMaxEarnings)
                            End If
                            CodeEntry.PtMaxEarnings = dblMaxEarnings
                            ' The user note is copied only when it is non-blank, like the stat
                            ' deduction profiles.
                            If qgPayrollCodes.GetCellValue(_C_COLUSERNOTEINDEX, RowIndex) IsNot Nothing AndAlso qgPayrollCodes.GetCellValue(_C_COLUSERNOTEINDEX, RowIndex) IsNot DBNull.Value AndAlso Trim(qgPayrollCodes.GetCellValue(_C_COLUSERNOTEINDEX, RowIndex).ToString()) <> "" Then
                                CodeEntry.PtUserNote = qgPayrollCodes.GetCellValue(_C_COLUSERNOTEINDEX, RowIndex).ToString()
                            End If
                            'pyPseudoCode and ptCode are always equal so use ptcode as 
                            'the key to the CodeEntryTable and the pseudo-code table 
                            'so all three have the same key
                            'put pyPseudoCode in the PRL code table
                            .RCACONTROLPRLCodeTable(_nonBlankPyPseudoIndex - 1) = CodeEntry
                            ' The pseudo entry is looked up by the same code and stored at the
                            ' same slot index, so the code table and the pseudo table stay aligned
                            ' slot for slot.
                            Dim PsueudoEntry As RCAControlPseudoCodeEntry = GetPseudoCodeByName(CodeEntry.PyPseudoCode)

                            'put pyPseudoCode in the pseudo code table
                            .RCACONTROLPRLCodeTable.PseudoCodeEntry(_nonBlankPyPseudoIndex - 1) = PsueudoEntry
                        Catch ex As Exception
                            ' An error only abandons the current row. The counter has already
                            ' moved on, so that slot keeps its blank entry from the reset loop and
                            ' later rows still use the following slots.
                            Dim ss = ex.Message
                        End Try

                    End If
                Next
            End With
        Catch ex As Exception
            ' On any other error the record is returned as far as it was filled.
            Dim ss = ex.Message
        End Try
        ' When a record was loaded, this is the same object held in _ControlRec, so the caller and
        ' the form share the changes.
        Return l_C
    End Function

    ''' <summary>
    ''' Only top-level controls are touched. Holding disables the ones that are enabled, and
    ''' releasing enables the ones that are disabled.
    ''' </summary>
    Private Sub FormHolding(onhold As Boolean)
        Dim c As Control
        For Each c In Controls
            If c.Enabled = onhold Then
                Try
                    c.Enabled = Not onhold
                Catch e As Exception
                End Try
            End If
        Next
        If Not onhold Then
            ' After release, the per-mode Editable and Enabled settings are applied again on top
            ' of the blanket re-enable.
            SetFormMode()
        End If
    End Sub
    Private Sub SetFormMode()

        ' Only BROWSE and EDIT are handled; any other mode leaves every control as it is.
        Select Case Mode
            Case TELTANOREnumerations.DATA_FORM_MODE.BROWSE

                ' Each toolbar button (tsb) has a matching menu item (tsm), and both are set
                ' together so the two stay in step.
                tsbSave.Enabled = False
                tsbSaveClose.Enabled = False
                tsmSave.Enabled = False
                tsmSaveClose.Enabled = False
                qcbRetSysMemberCode.Editable = False
                qcbMR87.Editable = False
                qcbOverride.Editable = False
                qdpMembDate.Editable = False
                qdpRetireDate.Editable = False
                qdpPaybackEndDate.Editable = False
                qdpPaybackStartDate.Editable = False
                qdpLeaveAbsenceEndDate.Editable = False
                qdpLeaveAbsenceStartDate.Editable = False
                qgPayrollCodes.Editable = False
                qmbControlHoursPERS.Editable = False
                qmbControlHoursSTRS.Editable = False
                qmbAmount.Editable = False
                qtbPaybacks.Editable = False

                ' Get Records stays enabled in browse mode so data can still be reloaded while
                ' everything else is read-only.
                tsbGetRecords.Enabled = True
                tsbAddRow.Enabled = False
                tsbDeleteRow.Enabled = False
                tsbEditRow.Enabled = False
                tsbDeleteAll.Enabled = False
                tsbClearControlFields.Enabled = False

                tsmGetRecords.Enabled = True
                tsmAddRow.Enabled = False
                tsmDeleteRow.Enabled = False
                tsmEditRow.Enabled = False
                tsmDeleteAll.Enabled = False
                tsmClearControlFields.Enabled = False

            Case TELTANOREnumerations.DATA_FORM_MODE.EDIT
                tsbSave.Enabled = True
                tsbSaveClose.Enabled = True
                tsmSave.Enabled = True
                tsmSaveClose.Enabled = True
                qcbRetSysMemberCode.Editable = True
                qcbMR87.Editable = True
                qcbOverride.Editable = True
                qdpMembDate.Editable = True
                qdpRetireDate.Editable = True
                qdpPaybackEndDate.Editable = True
                qdpPaybackStartDate.Editable = True
                qdpLeaveAbsenceEndDate.Editable = True
                qdpLeaveAbsenceStartDate.Editable = True
                qgPayrollCodes.Editable = True
                qmbControlHoursPERS.Editable = True
                qmbControlHoursSTRS.Editable = True
                qmbAmount.Editable = True
                qtbPaybacks.Editable = True
                tsbGetRecords.Enabled = True
                tsbAddRow.Enabled = True
                tsbDeleteRow.Enabled = True
                tsbEditRow.Enabled = True
                tsbDeleteAll.Enabled = True
                tsbClearControlFields.Enabled = True

                tsmGetRecords.Enabled = True
                tsmAddRow.Enabled = True
                tsmDeleteRow.Enabled = True
                tsmEditRow.Enabled = True
                tsmDeleteAll.Enabled = True
                tsmClearControlFields.Enabled = True
        End Select

    End Sub
    Private Sub btnSSN_Click(sender As Object, e As EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub
    Private Sub ShowHideSSN()
        ' The label's current visibility decides the toggle, and the button text is set to name
        ' the next action.
        If lblSSNCaption.Visible Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub
    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+H flips _PinkON and applies the matching highlight or un-highlight to the whole
        ' form.
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub
    Private Sub GetMyRequiredFields()
        ' Required controls must be registered with the highlighter before the highlight calls
        ' below can act on them.
        Dim c As Control() = GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, c)
        ' The user's auto-highlight setting sets the starting state, and Ctrl+H then toggles from
        ' it.
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub

    ''' <summary>
    ''' Only direct children of the three containers are scanned. A control qualifies when it is
    ''' visible, is not a TELTANORLabel, and has a String tag that trims to "R".
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim c As Control() = Nothing
        Dim l_index As Integer = 0

        For Each ctl As Control In GroupBox1.Controls
            'How to highlight a control? Control needs to be on screen, enabled, visible, have a non-empty rag and ancestry that allows for visibility and editing. 
            'We do not check for ancestry through here because when the highlighting is done, the system ends up checking the tags of Containers for visibility and editing as well. 
            'UNLESS there are Container items that have no tag for custom reasons, this approach should work.
            If ctl.Tag IsNot Nothing AndAlso ctl.GetType IsNot GetType(TELTANORLabel) AndAlso ctl.Visible AndAlso ctl.Tag.GetType() Is GetType(String) AndAlso Trim(CType(ctl.Tag, String)) = "R" Then
                ' The array grows by one element per match, so the third match makes its length 3.
                ReDim Preserve c(l_index)
                c(l_index) = ctl
                l_index += 1
            End If
        Next
        For Each ctl As Control In SplitContainer1.Panel1.Controls
            If ctl.Tag IsNot Nothing AndAlso ctl.GetType IsNot GetType(TELTANORLabel) AndAlso ctl.Visible AndAlso ctl.Tag.GetType() Is GetType(String) AndAlso Trim(CType(ctl.Tag, String)) = "R" Then
                ReDim Preserve c(l_index)
                c(l_index) = ctl
                l_index += 1
            End If
        Next
        For Each ctl As Control In SplitContainer1.Panel2.Controls
            If ctl.Tag IsNot Nothing AndAlso ctl.GetType IsNot GetType(TELTANORLabel) AndAlso ctl.Visible AndAlso ctl.Tag.GetType() Is GetType(String) AndAlso Trim(CType(ctl.Tag, String)) = "R" Then
                ReDim Preserve c(l_index)
                c(l_index) = ctl
                l_index += 1
            End If
        Next
        ' When no control qualifies, the result is Nothing rather than an empty array.
        Return c
    End Function
    '******************************************************************************************************
    '*** Get form title
    '*** Code for current form - custom
    '******************************************************************************************************
    Private Function Description() As String
        ' The title falls back to _DEFAULTDESC when the form has no link node; otherwise the
        ' node's trimmed description is used.
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function



    '******************************************************************************************************
    '*** Retrieving and processing the data 
    '*** Code for current form - reviewed **
    '******************************************************************************************************

    Private Sub tsbGetRecords_Click(sender As System.Object, e As System.EventArgs) Handles tsmGetRecords.Click, tsbGetRecords.Click
        ' Refreshes without asking when nothing is unsaved; otherwise it refreshes only after the
        ' user confirms discarding the changes.
        If (Not Dirty OrElse ConfirmClose("", "Confirm Refresh ")) Then
            Dirty = False
            GetRecords()
        End If

    End Sub


    Public Sub GetRecords()
        Dirty = False

        _GettingRecords = True
        _IsLoaded = False
        Dim rcmLOC As Integer = 0
        Try
            ' The job code comes from the payroll record only when that record is loaded with a
            ' positive SSN; otherwise 0 is sent as "0".
            If _CurrentEmployeePERPAY IsNot Nothing AndAlso _CurrentEmployeePERPAY.PPPerpayData.Ssn > 0 Then
                rcmLOC = _CurrentEmployeePERPAY.PPPerpayData.JcNo
            End If
        Catch ex As Exception
        End Try
        Try
            ClearResults()
            ' The software date is fetched from the server only while it is still zero, and is
            ' then reused on later refreshes.
            If isZeroDate(_SoftwareDate) Then
                GetSoftwareDate(_MySocketProxy, TELTANORClass.UserYear)
            End If

            isZeroDate(_SoftwareDate)
            Dim l_rcaCR As New RCAControlSearchParms(_MySocketProxy.ServerDataType)
            l_rcaCR.District = _CurrentEmployee.District 'District
            l_rcaCR.JobCode = rcmLOC.ToString()
            l_rcaCR.Year = TELTANORClass.UserYear
            l_rcaCR.SSN = _CurrentEmployee.SSN 'CURRENT SSN
            ' The date is sent as a CCYYMMDD string: four-digit year, then two-digit month and
            ' day.
            l_rcaCR.SystemDate = getCCYYMMDDStringFromDate(_SoftwareDate)
            _ControlRec = GetRCAControl(_MySocketProxy, l_rcaCR)
            ' When the server returns no record, the fields stay cleared, and the Finally block
            ' still resets the flags.
            If _ControlRec Is Nothing Then Exit Sub
            DisplayData()
        Catch ex As Exception
            ' Errors are shown to the user with the form title as the caption instead of being
            ' rethrown.
            MessageBox.Show(ex.Message, Description(), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every path, including the early Exit Sub, so _GettingRecords is never left
            ' set and the form is left not dirty.
            _IsLoaded = False
            Dirty = False
            _GettingRecords = False
        End Try
    End Sub

    Private Sub ClearResults()
        Try
            ' A failure to move focus is ignored so that clearing still happens.
            SplitContainer1.Panel1.Focus()
        Catch
        End Try
        qgPayrollCodes.Rows.Clear()
        qtbPositionNo.Clear()
        qtbPositionName.Clear()
        qtbJobCodeNo.Clear()
        qtbJobCodeName.Clear()
        qtbKeyComment1.Clear()
        qtbKeyComment2.Clear()
        qtbKeyComment3.Clear()
        qtbKeyComment4.Clear()
        qtbKeyComment5.Clear()
        qtbOtherComms.Clear()
        ' Index -1 leaves the combos with no selection, which GetData turns into an empty
        ' RcmRetSystem.
        qcbOverride.SelectedIndex = -1
        qcbRetSysMemberCode.SelectedIndex = -1
        qdpMembDate.ClearDate()
        qdpRetireDate.ClearDate()
    End Sub

#Region "Retirement master"


    ''' <summary>
    ''' Get the requested retirement masters
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetRetMaster()
        Dim rmASTER As New RetMaster
        ' Returns at once while a search or its processing is still running, so only one request
        ' is outstanding at a time.
        If _IsSearching Or _IsProcessing Then Return
        Dim l_Parms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        With l_Parms
            .SSN = _CurrentEmployee.SSN
            .District = _CurrentEmployee.District
            ' Status is sent as two spaces.
            .Status = "  "
            _RetMaster.SearchParms = l_Parms
        End With

        Try
            ' The handler is attached before the request starts so the completion notice cannot be
            ' missed; RetMasterDataRcvd detaches it itself.
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = True
            _IsProcessing = False
            StartProgress()
            _RetMaster.GetRecords(_MySocketProxy)
            'Wait for things to work their way back from the thread routine.
            While _IsSearching Or _IsProcessing
                Application.DoEvents()
            End While
        Catch ex As Exception
            ' On an error the handler is detached, results are emptied and both flags are cleared.
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            ReDim _RetMasters(-1)
            _IsSearching = False
            _IsProcessing = False
        Finally
            ' The progress bar is hidden whether the search succeeded or failed.
            CloseProgress()
        End Try
    End Sub

    ''' <summary>
    ''' Copy the records from the server object
    ''' This proc is async and probably called from a different thread.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RetMasterDataRcvd()
        Dim l_RetMaster As D_RET_MASTER
        ' Detaching first means a later GetRetMaster call does not leave this handler attached
        ' twice.
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        ' The order matters: _IsProcessing is set before _IsSearching is cleared, so the polling
        ' loop never sees both flags False before the copy is done.
        _IsProcessing = True
        _IsSearching = False

        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch
            ' If the results cannot be read, the array is emptied and _IsProcessing is cleared so
            ' the waiting loop can end.
            ReDim _RetMasters(-1)
            _IsProcessing = False
            Exit Sub
        End Try
        Dim i As Integer = 0
        ' The array is sized to the record count, so zero records give an empty array via
        ' ReDim(-1).
        ReDim _RetMasters(_RetMasterRecs.Count - 1)
        For Each s As String In _RetMasterRecs
            l_RetMaster = New D_RET_MASTER("")
            ' The parsed record returned by FromString replaces the placeholder built on the line
            ' above.
            l_RetMaster = l_RetMaster.FromString(s, _MySocketProxy.ServerDataType)
            _RetMasters(i) = l_RetMaster
            i += 1
        Next
        ' Clearing this flag is the last step and the signal that releases the loop in
        ' GetRetMaster.
        _IsProcessing = False
    End Sub

    Private Sub StartProgress()
        ' The bar is switched to Blocks to reset its value to 0, then to Marquee for the
        ' indeterminate animation.
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True
    End Sub
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
        Try
            tspProgress.Style = ProgressBarStyle.Blocks
            ' With Peg, the default, the bar is filled to 100 before it is hidden.
            If Peg Then tspProgress.Value = 100
            tspProgress.Visible = False
        Catch ex As Exception
            tspProgress.Visible = False
        End Try
    End Sub
#End Region
    Private Sub UpdatePseudoEntry(RowIndex As Integer, PseudoEntry As RCAControlPseudoCodeEntry)
        'this sub is no longer needed because the pseudocode table
        'is managed when rows are added to the grid, so the table is always
        'in sync with the grid
    End Sub

    Private Sub UpdateCodeEntry(RowIndex As Integer, CodeEntry As RCAControlPRLCodeEntry, ac As String, pc As String, cc As String)
        ' I don't believe this is used anywhere in the code
        Try
            ' A negative index is ignored. An index at or past the end appends one row and writes
            ' there, so index 7 with 3 rows writes to row 3.
            If RowIndex < 0 Then Exit Sub

            If RowIndex >= qgPayrollCodes.Rows.Count Then
                qgPayrollCodes.Rows.Add()
                RowIndex = qgPayrollCodes.Rows.Count - 1
            End If

            Dim row As DataGridViewRow = qgPayrollCodes.Rows(RowIndex)

            ' Cells 0 to 3 receive the pseudo code and the three strings in argument order; any
            ' error is ignored.
            row.Cells(0).Value = CodeEntry.PyPseudoCode
            row.Cells(1).Value = ac
            row.Cells(2).Value = pc
            row.Cells(3).Value = cc

        Catch ex As Exception

        End Try
    End Sub

    Private Sub PopulateMemberCodesSortedByDesc()
        Try
            Dim l_NewRow As DataRow
            Dim me_kvp As KeyValuePair(Of String, IMasterfileRetriever)
            For Each me_kvp In _MemberCodesSortedByDescDic
                ' Each dictionary value is cast to M_RET_SYSTEM; a failed cast ends the loop with
                ' the rows added so far kept, and AcceptChanges is skipped.
                Dim l_MRetSysRec As M_RET_SYSTEM = CType(me_kvp.Value, M_RET_SYSTEM)
                l_NewRow = _dtMemberCodesSortedByName.NewRow
                l_NewRow("Value") = l_MRetSysRec.MrsCode
                ' The description is the code formatted to six characters with a space fill, then
                ' " - " and the system name.
                l_NewRow("Description") = CoreRoutines.GetFixedLengthString(l_MRetSysRec.MrsCode, 6, " "c, True) & " - " & l_MRetSysRec.MrsName
                _dtMemberCodesSortedByName.Rows.Add(l_NewRow)
            Next
            ' Marks the added rows as unchanged so the table starts without pending changes.
            _dtMemberCodesSortedByName.AcceptChanges()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub qcbPseudo_SelectionChangeCommitted(sender As Object, e As EventArgs)
        ' A committed pseudo-code selection marks the current grid item as changed.
        ItemDirty = True
    End Sub

    Private Sub qtbUserNote_TextChanged(sender As Object, e As EventArgs)
        ' Any edit to the user note marks the current grid item as changed.
        ItemDirty = True
    End Sub
End Class
