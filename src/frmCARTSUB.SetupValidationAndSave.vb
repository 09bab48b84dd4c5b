' Fills the employee header fields, builds the two status strips, and holds the Mode, Dirty,
' CurrentEmployee and ID properties that the rest of the form relies on. Saving follows a fixed
' order: SaveData ends any pending grid edit, rebuilds _RetirementSubstituesTEMP with GetData,
' checks it with ValidateData, and only then sends the records to the server. The Save handlers
' then clear Dirty and either reload or close. Dirty is blocked by view-only mode and by the
' _DisplayingData and _GettingRecords flags, so loading data does not mark the form as changed. It
' shows its state through the "DirtyPanel" label that SetUpStatusStrips creates, and setting Mode
' can drop the form to view-only when the link node's security flag is not "W".
Imports System.Text
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase


Partial Friend Class frmCARTSUB
    Inherits System.Windows.Forms.Form


#Region " Private Storage "

#End Region

    ''' <summary>
    ''' Reads _CurrentEmployee and _RetMasters, so both must be set before this runs. The status
    ''' panel text is the displayed name, five spaces, then the two trimmed ext-ref strings joined
    ''' by one space.
    ''' </summary>
    Private Sub LoadEmpFields()
        Me.lblSSNCaption.Text = FormatSSN(_CurrentEmployee.SSN)

        Dim sExtRef(1) As String
        Dim sDisplayPanel As New StringBuilder
        sDisplayPanel.Append(Employee.getDisplayedName(_CurrentEmployee))
        sDisplayPanel.Append(Space(5))

        ' Both slots hold a string before GetSSN_ExtRef fills them, so either one can be appended
        ' even if the call leaves it untouched.
        sExtRef(0) = "" : sExtRef(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, sExtRef)
        sDisplayPanel.Append(Trim(sExtRef(0)))
        sDisplayPanel.Append(Space(1))
        sDisplayPanel.Append(Trim(sExtRef(1)))
        DisplayEmployeeName(sDisplayPanel.ToString)

        Me.qtxtDistrict.Text = _CurrentEmployee.District
        Me.qtxtEmpType.Text = _CurrentEmployee.EmpType

        ' Picks the combo entry whose tag matches the employee's gender string, so SetupGender
        ' must already have filled the list.
        SelectByListItemTag(Me.qcboGender, GenderInfoToString(_CurrentEmployee.Gender))

        Dim sRetiredName As String = ""
        Dim myRetMaster As D_RET_MASTER
        ' Only the first master with status "A" supplies the name, e.g. "JOHN", "Q", "DOE" gives
        ' "JOHN Q DOE". A blank middle initial leaves two spaces, and with no active master the
        ' box is set to "".
        For Each myRetMaster In _RetMasters
            If myRetMaster.DrmStatus = "A" Then
                sRetiredName = myRetMaster.DrmFirstName & " " & myRetMaster.DrmMidInit &
                            " " & myRetMaster.DrmLastName
                Exit For
            End If
        Next

        Me.qtxtRetireName.Text = sRetiredName
        Return

    End Sub

    Private Sub SetupGender()
        Me.qcboGender.Items.Clear()
        ' Rebuilds the list from the gender codes this user's security allows, adding each with
        ' its description for display and the raw code alongside it.
        Array.ForEach(UserSecurityManager.USERSEC_HRGENDER.ValidEntries.ToArray, Sub(s As String) qcboGender.AddItem(GetGenderDescription(s), s))
    End Sub


    ''' <summary>
    ''' Builds both strips, then arranges the upper one. Failures in either Try block are swallowed,
    ''' leaving the strips as far as they got.
    ''' </summary>
    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORStatusStripManager(Me)
        ' Add status bars

        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True,
                                    TELTANORStatusStripMode.Standard, DATA_FORM_MODE.EDIT_MODE)

        Try

            ' Setup Upper Status Strip

            Dim sblMessagePanel As ToolStripItem = _SSManager.MessagePanel()
            Dim sblProgressbarPanel As ToolStripItem = _SSManager.ProgressbarPanel()
            Dim sblDataAccessModePanel As ToolStripItem = _SSManager.DataAccessModePanel()
            ' Adding text to the status strip creates a ToolStripStatusLabel, which the CType
            ' casts below depend on.
            Dim sblEmployeePanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            CType(sblEmployeePanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            CType(sblEmployeePanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner

            With sblEmployeePanel
                .DisplayStyle = ToolStripItemDisplayStyle.Text
                .Name = "EmployeePanel"
                .AutoSize = True
                .Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
                .Text = "Employee Name"
            End With

            Dim sblDirtyPanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            CType(sblDirtyPanel, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            CType(sblDirtyPanel, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner

            With sblDirtyPanel
                .DisplayStyle = ToolStripItemDisplayStyle.Text
                ' The Dirty setter finds this label by the name "DirtyPanel", so the two must stay
                ' the same.
                .Name = "DirtyPanel"
                .AutoSize = True
                .Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
                .Text = ""
            End With

            With _SSManager.UpperStatusStrip
                ' Clears the strip and re-adds the saved references, so the order is employee,
                ' message, progress, access mode, then dirty marker.
                .Items.Clear()
                .Items.Add(sblEmployeePanel)
                .Items.Add(sblMessagePanel)
                .Items.Add(sblProgressbarPanel)
                .Items.Add(sblDataAccessModePanel)
                .Items.Add(sblDirtyPanel)
            End With

        Catch ex As Exception
            ' Do Nothing
        End Try
        Try
            ' DisplayMode replaces this text with ModeString(Mode) whenever Mode is assigned after
            ' the strips exist.
            _SSManager.DataAccessModePanel.Text = "Change"
            ' Set up Progress Bar
            tspProgress = _SSManager.ProgressbarPanel()
            ' Hidden at first and set to marquee style, so Minimum, Maximum and Value do not drive
            ' what is shown.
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

            ' Both strips get the same light blue, RGB 181, 207, 248.
            _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
            _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))

            ' Add handlers for Change mode
            AddMessagePanelHandlers()

        Catch ex As Exception


        End Try


    End Sub


    ''' <summary>
    ''' A plain backing-field wrapper with none of Dirty's mode or loading checks.
    ''' </summary>
    Private Property ItemDirty As Boolean
        Get
            Return _ItemDirty
        End Get
        Set
            _ItemDirty = Value
        End Set
    End Property


    Private Property Dirty As Boolean
        Get
            Return _Dirty
        End Get
        Set(ByVal value As Boolean)
            ' View-only mode forces the value to False, which also clears any "*" already shown.
            If _MyMode = DATA_FORM_MODE.VIEW_ONLY Then
                value = False
            End If
            If value Then
                ' A True set during display or record loading is dropped entirely: _Dirty keeps
                ' its old value and the panel is not touched.
                If _DisplayingData Or _GettingRecords Then
                    Exit Property
                End If


            End If
            _Dirty = value
            Try

                ' The setter can run before SetUpStatusStrips. In that case the flag is stored and
                ' the panel update is skipped.
                If _SSManager Is Nothing Then Return

                ' The named indexer returns Nothing when no item is called "DirtyPanel", so a
                ' strip built without it is tolerated.
                If _SSManager.UpperStatusStrip.Items("DirtyPanel") Is Nothing Then Return

                If value Then
                    _SSManager.UpperStatusStrip.Items("DirtyPanel").Text = "*"

                Else
                    _SSManager.UpperStatusStrip.Items("DirtyPanel").Text = ""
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
            ' Uses the same form as the ID getter: the SSN followed by the mode's enum name, such
            ' as EDIT_MODE.
            _MyID = value.SSN & Mode.ToString
            If _CurrentEmployee.SSN IsNot Nothing Then
                If IsNumeric(_CurrentEmployee.SSN) Then
                    Try
                        ' The lookup key is district, a literal "0", then SSN, e.g. district "12"
                        ' gives "120" followed by the SSN digits. A failed lookup is ignored and
                        ' leaves _CurrentEmployeePERPAY unchanged.
                        Dim sDID As String = _CurrentEmployee.District & "0" & _CurrentEmployee.SSN
                        _CurrentEmployeePERPAY = Employee.GetEmployee(_MySocketProxy, sDID)
                    Catch ex As Exception
                    End Try

                End If
            End If

        End Set
    End Property

    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As DATA_FORM_MODE)
            ' Any mode other than view-only needs security flag "W". Otherwise the request is
            ' quietly lowered to VIEW_ONLY.
            If value <> DATA_FORM_MODE.VIEW_ONLY AndAlso _MyLinkNode.SecurityFlag <> "W" Then
                value = DATA_FORM_MODE.VIEW_ONLY
            End If
            _MyMode = value
            ' Both refresh calls run on every assignment, even when the value is unchanged.
            DisplayMode()
            SetFormMode()
        End Set
    End Property
    Public Property ID() As String
        Get
            Dim sID As String
            Try
                ' The getter rebuilds the ID from CurrentEmployee and Mode each time. A value
                ' given to the setter goes only into _MyID and is not returned here.
                sID = CurrentEmployee.SSN & Mode.ToString

            Catch ex As Exception
                sID = Nothing
            End Try

            Return sID
        End Get
        Set(ByVal value As String)

            _MyID = value
        End Set
    End Property


    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        ' The menu item closes through CloseForm, which records the sender in _CloseCaller. The
        ' toolbar button below closes directly without setting it.
        CloseForm(sender)
    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsmPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrint.Click
        PrintForm()
    End Sub

    Private Sub tsmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.Click, tsmSave.Click
        ' On success it clears Dirty and reloads from the server with GetRecords. On failure the
        ' form stays dirty and SaveData has already shown the reason.
        If SaveData() Then
            Me.Dirty = False
            GetRecords()
            Me.DisplayStatus("Save succeeded")
        End If
    End Sub

    Private Sub tsmSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click, tsmSaveClose.Click
        ' The flag is raised before saving and lowered again if the save fails, so it stays True
        ' only when the form is about to close after a good save.
        _SaveClose = True
        If SaveData() Then
            Me.Dirty = False
            MessageBox.Show("Save succeeded", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Me.Close()
        Else
            _SaveClose = False
        End If
    End Sub

    Private Sub tsbSave_EnabledChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSave.EnabledChanged, tsbSaveClose.EnabledChanged, tsmSave.EnabledChanged, tsmSaveClose.EnabledChanged

    End Sub

    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmFile.MouseEnter, tsbSave.MouseEnter, tsbPrintForm.MouseEnter, tsbSaveClose.MouseEnter, tsbClose.MouseEnter, tsmOptions.MouseEnter
        ' Hovering over the toolbar or menus brings the form to the front only when that user
        ' setting is on.
        If SettingsActivateWindowOnMouseHover Then
            Me.Activate()
        End If
    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RearrangeDataForms()
    End Sub

    ''' <summary>
    ''' Returns two strings chosen by the GUIEMPID setting's first character. For the mask modes,
    ''' characters 2 to 10 of the setting form a template: each "@" copies the SSN character at that
    ''' position and every other character is kept as written. Any exception, such as a non-numeric
    ''' ExtRef in CInt, makes the result Nothing.
    ''' </summary>
    Private Function EnforceUserSecForDisplayPanel(e As Employee.EMP_DATA) As String()

        Dim rtn(1) As String
        Try
            Dim testString As String = _SecuritySettings("GUIEMPID")
            If Not String.IsNullOrEmpty(Trim(testString)) Then
                ' A setting that is not blank overall but whose first ten characters are spaces
                ' shows the full formatted SSN.
                If Mid(testString, 1, 10) = Space(10) Then
                    rtn(0) = FormatSSN(e.SSN)
                    Return rtn
                End If
                Select Case testString.Chars(0)
                    Case "#"
                        ' "#" shows the ExtRef when it is nonzero, otherwise a fully starred SSN.
                        If CInt(e.ExtRef) <> 0 Then
                            rtn(0) = e.ExtRef
                            Exit Try
                        End If
                        rtn(0) = FormatSSN(New String("*", 9))
                    Case "*"
                        rtn(0) = FormatSSN(New String("*", 9))
                    Case "%"
                        ' Mid from position 6 for 4 characters keeps the last four digits of a
                        ' nine-digit SSN.
                        rtn(0) = "***-**-" & Mid(e.SSN, 6, 4)

                    Case "S"
                        ' Example: setting "S*****@@@@" gives template "*****@@@@", which yields
                        ' "*****" followed by SSN characters 6 to 9, then formatted.
                        Dim maskedssn As String = Mid(testString, 2, 9)
                        Dim result As New StringBuilder
                        For index As Integer = 1 To maskedssn.Length
                            If Mid(maskedssn, index, 1) = "@" Then
                                result.Append(e.SSN.Chars(index - 1))
                            Else
                                result.Append(maskedssn.Chars(index - 1))
                            End If
                        Next
                        rtn(0) = FormatSSN(result.ToString)
                    Case "E"
                        ' "E" prefers a nonzero ExtRef and falls back to the masked SSN.
                        If CInt(e.ExtRef) <> 0 Then
                            rtn(0) = e.ExtRef
                            Exit Try
                        End If
                        Dim maskedssn As String = Mid(testString, 2, 9)
                        Dim result As New StringBuilder
                        For index As Integer = 1 To maskedssn.Length
                            If Mid(maskedssn, index, 1) = "@" Then
                                result.Append(e.SSN.Chars(index - 1))
                            Else
                                result.Append(maskedssn.Chars(index - 1))
                            End If
                        Next
                        rtn(0) = FormatSSN(result.ToString)

                    ' "1" puts the masked SSN first and the ExtRef, or "No ExtRef", second. "2"
                    ' below uses the reverse order.
                    Case "1"
                        Dim maskedssn As String = Mid(testString, 2, 9)
                        Dim result As New StringBuilder
                        For index As Integer = 1 To maskedssn.Length
                            If Mid(maskedssn, index, 1) = "@" Then
                                result.Append(e.SSN.Chars(index - 1))
                            Else
                                result.Append(maskedssn.Chars(index - 1))
                            End If
                        Next
                        rtn(0) = FormatSSN(result.ToString)
                        If CInt(e.ExtRef) <> 0 Then
                            rtn(1) = e.ExtRef
                            Exit Try
                        End If
                        rtn(1) = "No ExtRef"
                    Case "2"
                        If CInt(e.ExtRef) <> 0 Then
                            rtn(0) = e.ExtRef
                        Else
                            rtn(0) = "No ExtRef"
                        End If
                        Dim maskedssn As String = Mid(testString, 2, 9)
                        Dim result As New StringBuilder
                        For index As Integer = 1 To maskedssn.Length
                            If Mid(maskedssn, index, 1) = "@" Then
                                result.Append(e.SSN.Chars(index - 1))
                            Else
                                result.Append(maskedssn.Chars(index - 1))
                            End If
                        Next
                        rtn(1) = FormatSSN(result.ToString)

                    Case Else
                        rtn(0) = FormatSSN(New String("*", 9))
                End Select

            Else
                ' Used only when GUIEMPID is blank. EMPMASK is matched as a whole string against
                ' "#", "*" and "%", and a blank EMPMASK shows the full SSN.
                testString = _SecuritySettings("EMPMASK")
                If Not String.IsNullOrEmpty(Trim(testString)) Then
                    Select Case testString
                        Case "#"
                            If CInt(e.ExtRef) <> 0 Then
                                rtn(0) = e.ExtRef
                                Exit Try
                            End If
                            rtn(0) = FormatSSN(New String("*", 9))
                        Case "*"
                            rtn(0) = FormatSSN(New String("*", 9))
                        Case "%"
                            rtn(0) = "***-**-" & Mid(e.SSN, 6, 4)

                        Case Else
                            rtn(0) = FormatSSN(New String("*", 9))
                    End Select
                Else
                    rtn(0) = FormatSSN(e.SSN)
                End If
            End If
        Catch
            rtn = Nothing
        End Try
        Return rtn
    End Function

    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub



    Private Sub SetupIcons()

        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
        SetupMenuAndButton(tsmSave, tsbSave, "icoDISJ24", Nothing)
        SetupMenuAndButton(tsmSaveClose, tsbSaveClose, "icoFLOPPY_RETURN24", Nothing)
        SetupMenuAndButton(tsmPrint, tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(tsmGetRecords, tsbGetRecords, "icoBINOCULR24", Nothing)
        SetupMenuAndButton(tsmDeleteRow, tsbDeleteRow, "icoREMOVEROW24", tscmDeleteRow)

        SetupMenuAndButton(tsmDeleteAll, tsbDeleteAll, "icoCLEARGRID24", tscmDeleteAll)
        SetupMenuAndButton(tsmGridOutput, tsbGridOutput, "icoGRIDOUTPUT24", Nothing)

        SetupMenuAndButton(tsmFirst, tsbFirst, "icoSTART24", Nothing)
        SetupMenuAndButton(tsmNext, tsbNext, "icoNEXT24", Nothing)
        SetupMenuAndButton(tsmPrevious, tsbPrevious, "icoPREVIOUS24", Nothing)
        SetupMenuAndButton(tsmLast, tsbLast, "icoLAST24", Nothing)
    End Sub

    ' returns a full name(not abbreviated)

    Private Function getDisplayedName(emp As Employee) As String

        ' Builds "Last, First M", e.g. "DOE, JOHN Q". The space and initial are left out when the
        ' middle initial is blank.
        Dim sName As New Text.StringBuilder
        sName.Append(Trim(emp.LastName))
        sName.Append(",")
        sName.Append(Space(1))
        sName.Append(Trim(emp.FirstName))
        If Trim(emp.MiddleInitial) <> "" Then
            sName.Append(Space(1))
            sName.Append(Trim(emp.MiddleInitial))
        End If
        Return sName.ToString

    End Function

    ''' <summary>
    ''' Reads _RetirementSubstituesTEMP, so GetData must have refilled it first, as SaveData does.
    ''' It returns False after showing every problem found at once.
    ''' </summary>
    Public Function ValidateData() As Boolean
        DisplayStatus("Validating ...")

        Dim sErrMsg As String = ""
        Dim slAllMsgs As New SortedList(Of String, String)

        Try
            Dim recordCounter As Int32 : recordCounter = 0
            Dim sTempClass As D_RCA_SUBS
            For Each sTempClass In _RetirementSubstituesTEMP.GetD_RCA_SUBSRecords

                With sTempClass
                    If Not Trim(.DrsSsn) = "" Then
                        If isZeroDate(.DrsDatePaid) AndAlso
                            Trim(.DrsRetSystem) = "" AndAlso
                            Trim(.DrsRetAc) = "" AndAlso
                            .DrsRate = 0.0 AndAlso
                            Trim(.DrsRateType) = "" AndAlso
                            .DrsUnits = 0.0 Then
                            GoTo AnotherRecord
                        End If

                        recordCounter = recordCounter + 1
                        ' A partly filled row is reported only as incomplete, and its other checks
                        ' are skipped.
                        If isZeroDate(.DrsDatePaid) OrElse
                            Trim(.DrsRetSystem) = "" OrElse
                            Trim(.DrsRetAc) = "" OrElse
                            .DrsRate = 0.0 OrElse
                            Trim(.DrsRateType) = "" OrElse
                            .DrsUnits = 0.0 Then
                            ' Each message ends with ".  ", which the dialog later turns into line
                            ' breaks.
                            sErrMsg = sErrMsg & "Line " & recordCounter.ToString & " is incomplete.  "
                            GoTo AnotherRecord
                        End If


                        If Not IsNumeric(Trim(.DrsRetAc)) Then
                            sErrMsg = sErrMsg & "Line " & recordCounter.ToString & " AC must be numeric.  "

                        End If
                        ' Rate may go up to 99999.99 and units up to 999.99. Larger values are
                        ' errors.
                        If .DrsRate > 99999.99 Then
                            sErrMsg = sErrMsg & "Line " & recordCounter.ToString & ": Rate must be less than 100,000.  "
                        End If

                        If .DrsUnits > 999.99 Then
                            sErrMsg = sErrMsg & "Line " & recordCounter.ToString & ": Units must be less than 1,000.  "
                        End If

                        ' The rate type is trimmed and upper-cased first, so " d" passes as "D".
                        If Not (UCase(Trim(.DrsRateType)) = "D" OrElse
                            UCase(Trim(.DrsRateType)) = "H" OrElse
                            UCase(Trim(.DrsRateType)) = "L") Then
                            sErrMsg = sErrMsg & "Line " & recordCounter.ToString & ": Rate Type must be D, H, or L.  "
                        End If


                    End If
                End With
AnotherRecord:
            Next


        Catch ex As Exception
            DisplayStatus("An unanticipated error occurred during validation")
            Return False
        End Try

        Try

            If sErrMsg <> "" OrElse slAllMsgs.Count > 0 Then

                Try
                    For Each kvp As KeyValuePair(Of String, String) In slAllMsgs
                        sErrMsg = sErrMsg & kvp.Value & ".  "
                    Next
                Catch ex As Exception
                End Try

                DisplayStatus(sErrMsg)
                ' The status strip shows the messages on one line. The dialog replaces each ".  "
                ' separator with a newline.
                MessageBox.Show(Replace(sErrMsg, ".  ", "." & vbCrLf), "Validate",
                                MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

                Return False

            End If

        Catch ex As Exception
            DisplayStatus("An unanticipated error occurred during validation")
            Return False
        End Try

        DisplayStatus("")
        Return True

    End Function

    ''' <summary>
    ''' Returns True only when the rows pass validation and the server call succeeds. The caller
    ''' handles Dirty and what follows.
    ''' </summary>
    Public Function SaveData() As Boolean

        Dim Diskey As String = ZeroPad(_CurrentEmployee.District, 3)
        Dim LocalEm As Employee.EMP_DATA = _CurrentEmployee

        Dim rtn As GlobalServerCalls.RetirementSubstitues
        Dim params As GlobalServerCalls.UpdateRetirementSubstituesParms
        Dim success As Boolean
        ' Save any data that was entered into the Display Panel prior to hitting Save menu item.
        DisplayStatus("Preparing data ...")
        ' Clearing the current cell and moving focus ends any edit still open in the grid. A focus
        ' failure is ignored.
        Me.qgSubs.CurrentCell = Nothing
        Try
            Me.qtxtDistrict.Focus()
        Catch
        End Try
        ' Must come before ValidateData, which checks this freshly gathered data rather than what
        ' was last loaded.
        _RetirementSubstituesTEMP = GetData()
        DisplayStatus("Validating data ...")
        If Not ValidateData() Then
            ' Display error message and return to form 
            Return False
        End If
        DisplayStatus("Saving data ...")
        params = New GlobalServerCalls.UpdateRetirementSubstituesParms
        With params
            .DiNo = _CurrentEmployee.District
            .SSN = _CurrentEmployee.SSN
            .RfuFlags = ""
            ' The record count goes to the server as a string next to the records themselves.
            .Count = _RetirementSubstituesTEMP.GetRecordCount.ToString
            .Records = _RetirementSubstituesTEMP.Records
        End With

        success = GlobalServerCalls.UpdateRetirementSubstitues(_MySocketProxy, params)
        If success Then
            DisplayStatus("Save succeeded")
        Else
            ' On failure the status shows the trimmed error text that GlobalServerCalls keeps from
            ' the last update call.
            DisplayStatus("Save failed.  " & Trim(GlobalServerCalls._UpdateRetirementSubstituesResultErrorMsg))
        End If
        Return success

    End Function

    Public Sub CloseForm(ByVal caller As Object)
        ' Stores the caller so the closing logic can tell what started the close.
        _CloseCaller = caller

        Me.Close()

    End Sub


    Public Sub ResetDirtyFlag()
        ' Clears _IsDirty, a different field from the _Dirty behind Dirty. The "*" marker is not
        ' changed.
        _IsDirty = False
    End Sub

    Public Sub DisplayMode()
        ' Does nothing before the status strips exist. The Mode setter calls this on every
        ' assignment.
        If _SSManager IsNot Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If
    End Sub
End Class
