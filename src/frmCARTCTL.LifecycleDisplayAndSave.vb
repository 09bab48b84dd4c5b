Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Friend Class frmCARTCTL
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read/Write property to associate the LinkNode with this form.
    ''' </summary>
    Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

#Region "Form events"
    ''' <summary>
    ''' Runs on every close attempt. _CloseCancelled is reset first so it reflects only this
    ''' attempt, then set when the user declines the confirmation and the close is cancelled.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        _CloseCancelled = False
        ' The prompt appears only for unsaved changes. _SaveClose is raised by the save-and-close
        ' handler, so the close that follows its successful save does not ask again.
        If Dirty AndAlso Not _SaveClose Then
            Me.BringToFront()
            If Not ConfirmClose(Description(), "Confirm Closing ") Then
                e.Cancel = True
                _CloseCancelled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order matters here. The status strips must exist before LoadEmpFields and Dirty write to
    ''' their named panels. _SSNClass must exist before LoadEmpFields uses it. PopulateMemberCodes
    ''' binds the combo box whose SelectedValue DisplayData later sets. LoadEmpFields reads
    ''' _RetMasters, so it runs after GetRetMaster.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _DEFAULTDESC = "Retirement Control (CARTCTL)"
        SetupIcons()
        SetUpStatusStrips()
        _SSNClass = New SSNClass
        btnSSN.Enabled = EnableSSNBtn()

        ' The CurrentEmployee setter also rebuilds _MyID and fetches the PERPAY record. Mode has
        ' not been assigned yet, so _MyID uses the mode's initial value.
        CurrentEmployee = EntryPoint._mainForm.SelectedEmployee

        PopulateMemberCodes()
        PopulateStatDeds()
        GetRetMaster()
        LoadEmpFields()
        GetRecords()

        ' Mode is set last and may be reduced to VIEW_ONLY by the setter. MyLinkNode must be
        ' assigned before the form loads, because the setter reads its SecurityFlag.
        Mode = DATA_FORM_MODE.EDIT
        _IsLoaded = True
    End Sub

    ''' <summary>
    ''' The caption is rebuilt on every paint, and any failure is swallowed so painting continues.
    ''' </summary>
    Private Sub frmCARTCTL_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Required fields are looked up only once the form is first shown, not during Load.
        GetMyRequiredFields()
    End Sub
#End Region

#Region "Properties"
    Private Property ItemDirty As Boolean
        Get
            Return _ItemDirty
        End Get
        Set(value As Boolean)
            _ItemDirty = value
        End Set
    End Property

    Private Property Dirty As Boolean
        Get
            Return _Dirty
        End Get
        Set(ByVal value As Boolean)
            ' A view-only form can never become dirty, and filling the controls is no user change.
            If _MyMode = DATA_FORM_MODE.VIEW_ONLY Then value = False
            ' While data is being displayed or records fetched, a request to mark the form dirty
            ' is ignored. A request to clear it still goes through, so filling controls never
            ' leaves a false "*".
            If value AndAlso (_DisplayingData Or _GettingRecords) Then Exit Property
            _Dirty = value
            Try
                ' The "DirtyPanel" item added in SetUpStatusStrips shows "*" while dirty and is
                ' blank otherwise. A missing panel or an error is ignored.
                If _SSManager IsNot Nothing AndAlso _SSManager.UpperStatusStrip.Items("DirtyPanel") IsNot Nothing Then
                    _SSManager.UpperStatusStrip.Items("DirtyPanel").Text = If(value, "*", "")
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            _CurrentEmployee = value
            ' The ID joins the SSN with the mode name, for example "123456789" in EDIT gives
            ' "123456789EDIT".
            _MyID = value.SSN & Mode.ToString
            ' The PERPAY key is district, a literal "0", then SSN. District "12" and SSN
            ' "123456789" give "120123456789". A missing or non-numeric SSN, or a failed lookup,
            ' leaves _CurrentEmployeePERPAY unchanged.
            If _CurrentEmployee.SSN IsNot Nothing AndAlso IsNumeric(_CurrentEmployee.SSN) Then
                Try
                    _CurrentEmployeePERPAY = Employee.GetEmployee(_MySocketProxy, _CurrentEmployee.District & "0" & _CurrentEmployee.SSN)
                Catch ex As Exception
                End Try
            End If
        End Set
    End Property

    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As DATA_FORM_MODE)
            ' Any writable mode is reduced to view-only unless the link node's security flag is "W".
            If value <> DATA_FORM_MODE.VIEW_ONLY AndAlso _MyLinkNode.SecurityFlag <> "W" Then
                value = DATA_FORM_MODE.VIEW_ONLY
            End If
            _MyMode = value
            ' The mode panel text is updated before SetFormMode applies the (possibly reduced)
            ' mode to the controls.
            If _SSManager IsNot Nothing Then _SSManager.DataAccessModePanel.Text = ModeString(value)
            SetFormMode()
        End Set
    End Property

    Public Property ID() As String
        Get
            ' The getter rebuilds the value from the current SSN and mode each time rather than
            ' returning _MyID.
            Return _CurrentEmployee.SSN & Mode.ToString
        End Get
        Set(ByVal value As String)
            _MyID = value
        End Set
    End Property
#End Region

#Region "Menus and buttons"
    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        ' Records which menu item or button started the close.
        _CloseCaller = sender
        Me.Close()
    End Sub

    Private Sub tsmPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrint.Click, tsbPrintForm.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tsmGridOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmGridOutput.Click, tsbGridOutput.Click
        qgPayrollCodes.OutputGrid()
    End Sub

    Private Sub tsmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsmSave.Click
        ' After a successful save the dirty mark is cleared and the records are reloaded. The
        ' success message is shown again after the reload.
        If SaveData() Then
            Dirty = False
            GetRecords()
            DisplayStatus("Save succeeded")
        End If
    End Sub

    Private Sub tsmSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click, tsmSaveClose.Click
        ' The flag is raised before saving so FormClosing skips its prompt. It is lowered again on
        ' failure so a later ordinary close still asks.
        _SaveClose = True
        If SaveData() Then
            Dirty = False
            Me.Close()
        Else
            _SaveClose = False
        End If
    End Sub

    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmFile.MouseEnter, tsbSave.MouseEnter, tsbPrintForm.MouseEnter, tsbSaveClose.MouseEnter, tsbClose.MouseEnter, tsmOptions.MouseEnter
        ' Hovering over the menus or toolbar activates the form only when that user setting is on.
        If SettingsActivateWindowOnMouseHover Then Me.Activate()
    End Sub
#End Region

#Region "Display"
    Private Sub SetupIcons()
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
        SetupMenuAndButton(tsmSave, tsbSave, "icoDISJ24", Nothing)
        SetupMenuAndButton(tsmSaveClose, tsbSaveClose, "icoFLOPPY_RETURN24", Nothing)
        SetupMenuAndButton(tsmPrint, tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(tsmGetRecords, tsbGetRecords, "icoBINOCULR24", Nothing)
        SetupMenuAndButton(tsmGridOutput, tsbGridOutput, "icoGRIDOUTPUT24", Nothing)
    End Sub

    Private Sub SetUpStatusStrips()
        ' Creates the status strips and adds two named items. "EmployeePanel" is filled by
        ' LoadEmpFields and "DirtyPanel" by the Dirty setter, both looked up by name. The progress
        ' panel starts hidden.
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.Standard, DATA_FORM_MODE.EDIT_MODE)
        Dim sblEmployeePanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
        sblEmployeePanel.Name = "EmployeePanel"
        Dim sblDirtyPanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
        sblDirtyPanel.Name = "DirtyPanel"
        tspProgress = _SSManager.ProgressbarPanel()
        tspProgress.Visible = False
        AddMessagePanelHandlers()
    End Sub

    Private Sub LoadEmpFields()
        lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)
        ' Two external-reference strings, both starting empty, are filled by GetSSN_ExtRef and
        ' shown five spaces after the employee's name.
        Dim sExtRef(1) As String
        sExtRef(0) = "" : sExtRef(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, sExtRef)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = Employee.getDisplayedName(_CurrentEmployee) & Space(5) & Trim(sExtRef(0)) & " " & Trim(sExtRef(1))
        Catch ex As Exception
        End Try
        qtxtDistrict.Text = _CurrentEmployee.District
        qtxtEmpType.Text = _CurrentEmployee.EmpType
        ' The retiree name comes from the first master record with status "A": first name, middle
        ' initial and last name separated by single spaces. If there is no such record, or
        ' _RetMasters is Nothing, the field is left blank.
        Dim sRetiredName As String = ""
        If _RetMasters IsNot Nothing Then
            For Each myRetMaster As D_RET_MASTER In _RetMasters
                If myRetMaster.DrmStatus = "A" Then
                    sRetiredName = myRetMaster.DrmFirstName & " " & myRetMaster.DrmMidInit & " " & myRetMaster.DrmLastName
                    Exit For
                End If
            Next
        End If
        qtxtRetireName.Text = sRetiredName
    End Sub

    ''' <summary>
    ''' Binds the member code dropdown to the retirement systems (value: two-digit code).
    ''' </summary>
    Private Sub PopulateMemberCodes()
        _dtMemberCodes = New DataTable()
        _dtMemberCodes.Columns.Add("Value", GetType(String))
        _dtMemberCodes.Columns.Add("Description", GetType(String))
        ' The blank first row lets the combo show no member code. DisplayData selects it for an
        ' empty retirement system, and SaveData refuses a save with it.
        _dtMemberCodes.Rows.Add("", "")
        For Each mnr As M_RET_SYSTEM In _RetirementSystemDictionary.Values
            ' Each code is padded to two characters with '0' using the same call DisplayData uses,
            ' so a record's code matches a row value here. The description repeats the padded
            ' code, then " - ", then the system name.
            _dtMemberCodes.Rows.Add(GetFixedLengthString(mnr.MrsCode, 2, "0"c, False), GetFixedLengthString(mnr.MrsCode, 2, "0"c, False) & " - " & mnr.MrsName)
        Next
        qcbRetSysMemberCode.DataSource = _dtMemberCodes
        qcbRetSysMemberCode.ValueMember = "Value"
        qcbRetSysMemberCode.DisplayMember = "Description"
    End Sub

    Public Sub DisplayStatus(ByVal message As String)
        Try
            ' Logging happens only when STATUSLogging is on, and its failures are swallowed so the
            ' status strip is still updated.
            If STATUSLogging Then modGlobal.AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try
        If _SSManager IsNot Nothing Then _SSManager.setStatusMessage(message)
    End Sub

    Public Sub DisplayData()
        ' _DisplayingData stays True for the whole fill so the Dirty setter ignores changes, and
        ' Finally clears it even after an exception. Errors are swallowed, which can leave the
        ' screen partly filled.
        _DisplayingData = True
        Try
            With _ControlRec
                qtbPositionNo.Text = Trim(.ControlPosNo)
                qtbPositionName.Text = Trim(.ControlPosName)
                qtbJobCodeNo.Text = Trim(.ControlJobCode)
                qtbJobCodeName.Text = Trim(.ControlJcName)
                qtbKeyComment1.Text = Trim(.ControlKeyComm1)
                qtbKeyComment2.Text = Trim(.ControlKeyComm2)
                qtbKeyComment3.Text = Trim(.ControlKeyComm3)
                qtbKeyComment4.Text = Trim(.ControlKeyComm4)
                qtbKeyComment5.Text = Trim(.ControlKeyComm5)
                qtbOtherComms.Text = Trim(.ControlOtherComms)
                With .RCACONTROLRec
                    qcbRetSysMemberCode.SelectedValue = If(Trim(.RcmRetSystem) = "", "", GetFixedLengthString(Trim(.RcmRetSystem), 2, "0"c, False))
                    ' _CurrentRS is read back from the combo's selection rather than taken from
                    ' the record.
                    _CurrentRS = If(qcbRetSysMemberCode.SelectedValue Is Nothing, "", qcbRetSysMemberCode.SelectedValue.ToString.Trim)
                    ' The label shows the code when numeric, for example "(RS: 05)". Otherwise,
                    ' including when blank, it shows "(RS: *)".
                    lblRetSys.Text = "(RS: " & If(IsNumeric(_CurrentRS), _CurrentRS, "*") & ")"
                    SelectByFirstChar(qcbMR87, .RcmMr87Flag)
                    SelectByFirstChar(qcbOverride, .RcmOverrideFlag)
                    qdpMembDate.DateOnScreen = .RcmMemberDate
                    qdpRetireDate.DateOnScreen = .RcmRetireDate
                    qdpLeaveAbsenceStartDate.DateOnScreen = .RcmLeaveAbsenceStartDate
                    qdpLeaveAbsenceEndDate.DateOnScreen = .RcmLeaveAbsenceEndDate
                    qdpPaybackStartDate.DateOnScreen = .RcmPaybackStartDate
                    qdpPaybackEndDate.DateOnScreen = .RcmPaybackEndDate
                    qtbPaybacks.Text = .RcmPaybacks.ToString
                    qmbAmount.FormattedValue = .RcmPaybackAmount.ToString
                    qmbControlHoursPERS.FormattedValue = .RcmPersControlHours.ToString
                    qmbControlHoursSTRS.FormattedValue = .RcmStrsControlHours.ToString
                End With
                ' The grid is rebuilt from table entries 0 to _C_COLPAYTYPE7INDEX. Entries that
                ' are Nothing or have a blank pseudocode are skipped, and each kept entry goes to
                ' the next free row. With entries 0 and 2 filled and 1 blank, the grid gets two
                ' rows with sequence numbers 1 and 2, so the number is a display position, not the
                ' table index.
                qgPayrollCodes.Rows.Clear()
                For i As Integer = 0 To _C_COLPAYTYPE7INDEX
                    Dim entry As RCAControlPRLCodeEntry = .RCACONTROLPRLCodeTable(i)
                    If entry Is Nothing OrElse Trim(entry.PyPseudoCode) = "" Then Continue For
                    UpdateRow(entry, qgPayrollCodes.Rows.Count + 1)
                Next
            End With
        Catch ex As Exception
        Finally
            _DisplayingData = False
        End Try
    End Sub

    Private Sub SelectByFirstChar(ByVal cb As ComboBox, ByVal flag As String)
        ' Selection is cleared first, so a blank flag, or one no item starts with, leaves nothing
        ' selected. The loop does not stop at a match, so the last item beginning with the trimmed
        ' flag wins.
        cb.SelectedIndex = -1
        For i As Integer = 0 To cb.Items.Count - 1
            If Trim(flag) <> "" AndAlso cb.Items(i).ToString.StartsWith(Trim(flag)) Then cb.SelectedIndex = i
        Next
    End Sub

    ''' <summary>
    ''' Shows a code entry in grid row SeqNo - 1, adding the row when it is new.
    ''' </summary>
    Private Sub UpdateRow(ByVal CodeEntry As RCAControlPRLCodeEntry, ByVal SeqNo As Integer)
        Dim rowIndex As Integer = SeqNo - 1
        ' Empty rows are appended until index SeqNo - 1 exists. SeqNo 1 writes row 0, and a SeqNo
        ' past the end adds any rows in between.
        While qgPayrollCodes.Rows.Count <= rowIndex
            qgPayrollCodes.Rows.Add()
        End While
        UpdateGridRow(CodeEntry, GetPseudoCodeByName(CodeEntry.PyPseudoCode), rowIndex)
        qgPayrollCodes.Rows(rowIndex).Cells(_C_COLSEQNOINDEX).Value = SeqNo.ToString
    End Sub

    ''' <summary>
    ''' Writes the code entry and its pseudocode's list type and pay types into one grid row.
    ''' </summary>
    Private Sub UpdateGridRow(ByVal entry As RCAControlPRLCodeEntry, ByVal pseudo As RCAControlPseudoCodeEntry, ByVal row As Integer)
        Dim c As DataGridViewCellCollection = qgPayrollCodes.Rows(row).Cells
        c(_C_COLPSEUDOINDEX).Value = Trim(entry.PyPseudoCode)
        c(_C_COLSTATDED1INDEX).Value = Trim(entry.PtStatDedProfile1)
        c(_C_COLSTATDED2INDEX).Value = Trim(entry.PtStatDedProfile2)
        c(_C_COLSTATDED3INDEX).Value = Trim(entry.PtStatDedProfile3)
        c(_C_COLSTATDED4INDEX).Value = Trim(entry.PtStatDedProfile4)
        ' Both amounts are shown with two decimals, so 12.5 appears as "12.50". A zero audit date
        ' is shown blank.
        c(_C_COLRETBASEINDEX).Value = Format(entry.PtMaxPayRate, "0.00")
        c(_C_COLEARNINGSINDEX).Value = Format(entry.PtMaxEarnings, "0.00")
        c(_C_COLUSERNOTEINDEX).Value = Trim(entry.PtUserNote)
        c(_C_COLAUDITIDINDEX).Value = Trim(entry.PtAuditId)
        c(_C_COLAUDITDATEINDEX).Value = If(isZeroDate(entry.PtAuditDate), "", entry.PtAuditDate.ToShortDateString)
        c(_C_COLAUDITTIMEINDEX).Value = entry.PtAuditTime.ToString
        c(_C_COLCHANGEDINDEX).Value = If(entry.Changed, "Y", "N")
        ' Without a matching pseudocode, the AC, PC and CC, list type and pay-type cells are left
        ' as they were. PcRetEdits is split into three two-character pieces: characters 1-2, 3-4
        ' and 5-6.
        If pseudo IsNot Nothing Then
            c(_C_COLACINDEX).Value = Mid(pseudo.PcRetEdits, 1, 2)
            c(_C_COLPCINDEX).Value = Mid(pseudo.PcRetEdits, 3, 2)
            c(_C_COLCCINDEX).Value = Mid(pseudo.PcRetEdits, 5, 2)
            c(_C_COLLISTTYPEINDEX).Value = pseudo.PcListType
            ' PcPayType1 through PcPayType20 are read by name through late binding into 20
            ' consecutive columns starting at _C_COLPAYTYPE1INDEX, so those columns must stay
            ' adjacent and in order.
            For i As Integer = 1 To 20
                c(_C_COLPAYTYPE1INDEX + i - 1).Value = CallByName(pseudo, "PcPayType" & i, CallType.Get)
            Next
        End If
    End Sub
#End Region

#Region "Save"
    ''' <summary>
    ''' Sends the control record built from the screen (HRCART 04.07). A missing member code is refused.
    ''' </summary>
    Public Function SaveData() As Boolean
        ' A view-only form returns False without any message. Otherwise _ControlRec is replaced by
        ' GetData's record from the screen, even when the save is then refused.
        If Mode = DATA_FORM_MODE.VIEW_ONLY Then Return False
        _ControlRec = GetData()
        ' A blank retirement system is refused before any server call is made.
        If Trim(_ControlRec.RCACONTROLRec.RcmRetSystem) = "" Then
            DisplayStatus("Please choose a Member Code")
            Return False
        End If
        DisplayStatus("Saving data ...")
        If GlobalServerCalls.UpdateRCAControl(_MySocketProxy, _ControlRec) Then
            DisplayStatus("Save succeeded")
            Return True
        End If
        ' The server's error text, trimmed, is appended to the failure message.
        DisplayStatus("Save failed.  " & Trim(GlobalServerCalls._UpdateRCAControlResultErrorMsg))
        Return False
    End Function
#End Region

End Class
