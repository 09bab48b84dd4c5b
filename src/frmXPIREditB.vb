' Edits one pay record for one employee and saves it through a web service call. The constructor
' stores the employee and the record, and Load builds the status strips, fills the controls from
' the record, shows the employee name and resets the dirty flag. Any text or date change marks the
' form dirty. SaveData copies the key fields from the held record, adds the parsed control values,
' sends them, and on success replaces the held record and refreshes the owner's line. Closing asks
' for confirmation when the form is dirty and not in view mode. MyLinkNode must be set before
' Mode, because the Mode setter reads its SecurityFlag.
Imports System.Text
Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.QSSNetBase
Imports System.ComponentModel
Imports QSSSystem.GUI

Public Class frmXPIREditB
    ''' <summary>
    ''' LoadEmpFields uses this to fill the two strings that are shown after the employee name.
    ''' </summary>
    Private _SSNClass As New SSNClass


    Private _MyMode As QSSEnumerations.DATA_FORM_MODE            ' Current mode of form: Change, Add, Delete, View
    Private _Header As String                                   ' Current window caption
    Private _IsDirty As Boolean                                 ' Current save state
    ''' <summary>
    ''' Set in Load and cleared in FormClosed. The CurrentEmployee setter reads it to decide whether
    ''' a different employee may replace the current one and whether the status strip name can be
    ''' refreshed.
    ''' </summary>
    Public _IsLoaded As Boolean
    Private m_Middle As Single = 0
    Private m_Delta As Single = 0.1
    Private _HatchColor As Color                                 ' Current background color of dataform

    Private _CurrentEmployee As Employee.EMP_DATA               ' Currently active employee data
    ''' <summary>
    ''' The record being edited. SaveData copies its key and flag fields unchanged, and it is
    ''' replaced by the service's copy after each successful save. When it is Nothing, DisplayData
    ''' leaves the controls as they are.
    ''' </summary>
    Private _CurrentXPIBRec As QSSNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRBRecsDTO

    Private _IsLinked As Boolean                                 ' Used to test for current link state
    Private _CloseCaller As Object                              ' Used to test how the form was closed
    Private _CloseCancelled As Boolean                          ' Used to test if user aborted close attempt
    Private _ClosedBySpeedLinkTray As Boolean                   ' Used to test for SpeedLinkTray close
    Private _CallingNode As LinkNode                            ' Used to save calling node
    Private _IsSaved As Boolean

    Private _SSManager As QSSStatusStripManager
    Private tspProgress As ToolStripProgressBar
    Private _IsProcessing As Boolean

    Private _MyLinkNode As LinkNode
    Private _DEFAULTDESC As String = "Edit PILB"


    ''' <summary>
    ''' Passes Nothing for both the employee and the record.
    ''' </summary>
    Public Sub New()
        Me.New(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Only stores the references. Nothing is displayed until Load runs.
    ''' </summary>
    Public Sub New(ByVal CurrentEmployee As Employee.EMP_DATA, returnXPIRBRecsDTO As QSSNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRBRecsDTO)

        MyBase.New()
        InitializeComponent()


        _CurrentEmployee = CurrentEmployee
        _CurrentXPIBRec = returnXPIRBRecsDTO

    End Sub

    ''' <summary>
    ''' Must be assigned before Mode, because the Mode setter reads SecurityFlag from this node.
    ''' </summary>
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property


    ''' <summary>
    ''' Closes any global progress display and pumps pending messages so it disappears before the
    ''' form comes forward. Errors are swallowed so activation never throws.
    ''' </summary>
    Private Sub DataForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            QSSSystem.QSSNetBase.QSSGlobal.CloseProgress()
            Application.DoEvents()
            Me.BringToFront()

        Catch ex As Exception
        End Try

    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If the current data is unsaved, then give a chance to cancel the close request
        Me._CloseCancelled = False
        ' Resets the cancel state so that an earlier cancelled attempt does not carry over.
        e.Cancel = False
        ' The close prompt appears only outside view mode and only when there are unsaved changes.
        ' If ConfirmClose returns False, the close is cancelled and _CloseCancelled records that
        ' the user aborted.
        If Me.Mode <> QSSEnumerations.DATA_FORM_MODE.VIEW_MODE Then
            If Me.IsDirty = True Then
                Me.BringToFront()
                Me.Focus()
                If ConfirmClose(Description(), "Confirm Closing ") = False Then
                    e.Cancel = True
                    _CloseCancelled = True

                    Exit Sub
                End If
            End If
        End If

        ' Reached only when the close goes ahead, so a cancelled close does not save the window
        ' settings.
        SaveFormSettings(Me, "")
    End Sub

    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The status strip manager must exist before DisplayMode, DisplayEmployeeName and
        ' DisplayStatus can show anything, because each of them skips or swallows when it is
        ' missing.
        SetUpStatusStrips()

        SetupMenuIcons()

        _IsLoaded = True
        ' Both dates are cleared first so that a record with no dates does not leave a value from
        ' the designer.
        qdateDateFrom.ClearDate()
        qdateDateTo.ClearDate()


        ' Display current data from the data storage device
        DisplayData()
        ' DisplayData fills the boxes and fires their change handlers, which set _IsDirty. That is
        ' why the flag is reset right after this step.
        LoadEmpFields()

        ' Reset dirty flag to false
        _IsDirty = False


        LoadFormSettings(Me, 1025, 569, "")

        ' Runs last so the save buttons match whatever Mode was assigned before the form loaded.
        EnableDisableFields()

    End Sub

    Private Sub frmXPIREditB_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' The caption is reapplied on every paint. Failures are ignored so that painting never
            ' throws.
            Call CoreRoutines.SetupFormCaption(CType(Me, System.Windows.Forms.Form), Me.Description(), GetDistrictString(), "QSS/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Me.Activate()
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' Builds the status text as the displayed name, five spaces, the trimmed first extra string,
    ''' one space and the trimmed second. For example, a name "LAST, FIRST" with extras " A " and
    ''' "B" gives "LAST, FIRST     A B".
    ''' </summary>
    Private Sub LoadEmpFields()
        Dim names(1) As String
        Dim sb As New StringBuilder
        sb.Append(Employee.getDisplayedName(_CurrentEmployee))
        sb.Append(Space(5))
        ' Pre-set to empty so that if GetSSN_ExtRef leaves an entry unfilled, Trim still has a
        ' string to work on.
        names(0) = ""
        names(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, names)

        sb.Append(Trim(names(0)))
        sb.Append(Space(1))
        sb.Append(Trim(names(1)))

        Me.DisplayEmployeeName(sb.ToString())

    End Sub
    Public Property CallingNode() As LinkNode
        Get
            Return _CallingNode
        End Get
        Set(ByVal Value As LinkNode)
            _CallingNode = Value
        End Set
    End Property

    Public Property CurrentEmployee() As Employee.EMP_DATA
        Get
            ' Return Current Employee
            Return _CurrentEmployee
        End Get
        Set(ByVal value As Employee.EMP_DATA)
            ' Accept the employee if there is no current one, it is the same one,
            ' or the form is loaded and the user agrees to lose unsaved changes
            If _CurrentEmployee.SSN Is Nothing OrElse _CurrentEmployee.SSN = value.SSN OrElse _
                (_IsLoaded AndAlso (Not _IsDirty OrElse _
                    MessageBox.Show("Changes have not been saved." + Chr(13) + Chr(10) + _
                            "Change employee and lose changes?", _
                            "Confirm Lose Changes", _
                            MessageBoxButtons.OKCancel, _
                            MessageBoxIcon.Question, _
                            MessageBoxDefaultButton.Button2, _
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                            0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center) <> DialogResult.Cancel)) Then

                ' Accept new employee
                _CurrentEmployee = value
                ' Redisplays the held pay record, which this setter does not change. Only the
                ' employee reference is replaced.
                DisplayData()
                ' The name panel exists only after Load has built the status strips. Before that,
                ' the name is shown later by Load itself.
                If _IsLoaded Then LoadEmpFields()
                ' Clears the dirty flag that DisplayData's change events set. When the form is not
                ' loaded and it already holds a different employee, the whole condition is False
                ' and the assignment is silently ignored.
                _IsDirty = False
            End If
        End Set
    End Property

    Public Property Mode() As QSSEnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As QSSEnumerations.DATA_FORM_MODE)
            ' Any mode other than view is downgraded unless the link node's SecurityFlag is "W".
            ' For example, assigning CHANGE_MODE with any other flag stores VIEW_MODE, and
            ' EnableDisableFields then disables every save item.
            If Not (Value = QSSEnumerations.DATA_FORM_MODE.VIEW_MODE) AndAlso _MyLinkNode.SecurityFlag <> "W" Then
                Value = QSSEnumerations.DATA_FORM_MODE.VIEW_MODE
            End If
            _MyMode = Value
            DisplayMode()
            EnableDisableFields()
        End Set
    End Property

    ''' <summary>
    ''' Goes through CloseForm, so the menu item is recorded in _CloseCaller. The toolbar button
    ''' below closes directly and leaves _CloseCaller unchanged.
    ''' </summary>
    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        CloseForm(sender)
    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form closes whether or not the save succeeded. After a failed save _IsDirty stays True,
    ''' so outside view mode FormClosing still asks before discarding changes.
    ''' </summary>
    Private Sub tsbSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click
        SaveData(Nothing)
        Me.Close()
    End Sub
    ' Save current data
    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        SaveData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsmPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrint.Click
        PrintForm()
    End Sub

    Private Sub tsmSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSave.Click
        ' Save current data
        SaveData(Nothing)
    End Sub
    Private Sub tsmSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSaveClose.Click
        SaveData(Nothing)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The data argument is not read. ValidateChildren runs first so that each control's validation
    ''' finishes before its text is read.
    ''' </summary>
    Public Sub SaveData(ByVal data As Object)

        Me.ValidateChildren()


        ' Identity fields are copied from the held record rather than from the screen, so the
        ' service updates the same record that was loaded.
        Dim sendXPIRBdto As New QSSNetRestClients.DTO.HRSPay.Talrabex.SendXPIRBRecsDTO
        With sendXPIRBdto
            .DiNo = _CurrentXPIBRec.DiNo
            .Id = _CurrentXPIBRec.Id
            .WrNo = _CurrentXPIBRec.WrNo
            .YrNo = _CurrentXPIBRec.YrNo
            .SeqNo = _CurrentXPIBRec.SeqNo
            .DSeqNo = _CurrentXPIBRec.DSeqNo
            .Rfu = _CurrentXPIBRec.Rfu
            .Ssn = _CurrentXPIBRec.Ssn


            .MiscFlag07 = _CurrentXPIBRec.MiscFlag07
            .MiscFlag08 = _CurrentXPIBRec.MiscFlag08
            .MiscFlag09 = _CurrentXPIBRec.MiscFlag09
            .MiscFlag10 = _CurrentXPIBRec.MiscFlag10
            .Filler = _CurrentXPIBRec.Filler

            ' When isZeroDate reports the on-screen date as zero, the date field is left
            ' unassigned on the DTO.
            If Not isZeroDate(Me.qdateDateTo.DateOnScreen) Then
                .DateEnd = Me.qdateDateTo.DateOnScreen
            End If
            If Not isZeroDate(Me.qdateDateFrom.DateOnScreen) Then
                .DateStart = Me.qdateDateFrom.DateOnScreen
            End If
            ' Each numeric field is converted on its own. Text that will not convert stops the
            ' save with a message in the status strip, and nothing is sent.
            Try

                ' CDec follows the current culture and throws on empty text. An empty box
                ' therefore also stops the save. The numeric fields are checked in order, so only
                ' the first bad field is reported.
                .EarnAmount = CDec(Me.qtxtEarnRate.Text)
            Catch ex As Exception
                DisplayStatus("Earn Amount is not a valid number. Nothing was saved.")
                Exit Sub
            End Try

            Try
                .EarningMonths = CDec(Me.qtxtEarnMonths.Text)
            Catch ex As Exception
                DisplayStatus("Earning Months is not a valid number. Nothing was saved.")
                Exit Sub
            End Try
            ' Code fields are sent exactly as typed, with no trimming, even though DisplayData
            ' trimmed them on display.
            .EarnTransCode = Me.qtxtTransCode.Text
            .EarnType = Me.qtxtEarnType.Text
            .JobClass = Me.qtxtJobClass.Text
            .PayBasis = Me.qtxtPayBasic.Text
            Try

                .PayRate = CDec(Me.qtxtPayRate.Text)
            Catch ex As Exception
                DisplayStatus("Pay Rate is not a valid number. Nothing was saved.")
                Exit Sub
            End Try
            Try
                .Percentage = CDec(Me.qtxtPercent.Text)
            Catch ex As Exception
                DisplayStatus("Percentage is not a valid number. Nothing was saved.")
                Exit Sub
            End Try
            Try
                .RetAnnualBase = CDec(Me.qtxtRetAnnualBase.Text)
            Catch ex As Exception
                DisplayStatus("Ret Annual Base is not a valid number. Nothing was saved.")
                Exit Sub
            End Try
            Try


                .RetEarnAmount = CDec(Me.qtxtRetEarnedAmt.Text)
            Catch ex As Exception
                DisplayStatus("Ret Earned Amount is not a valid number. Nothing was saved.")
                Exit Sub
            End Try
            .RetPlanCode = Me.qtxtRetPlanCode.Text
            .RetSpecInd = Me.qtxtRetSpecInd.Text
            .RetStatus = Me.qtxtRetStatus.Text
            .SessionType = Me.qtxtSessionType.Text
            .SubInd = Me.qtxtSubInd.Text
            .TypeCD = Me.qtxtTypeCD.Text
            Try

                .Units = CDec(Me.qtxtUnits.Text)
            Catch ex As Exception
                DisplayStatus("Units is not a valid number. Nothing was saved.")
                Exit Sub
            End Try


        End With


        Dim errMessage As String = ""

        Dim returnXPIRBdto As QSSNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRBRecsDTO = Nothing

        ' Typed on the return DTO. UpDateSingleRecord is typed on the send DTO and posts to the
        ' given route.
        Dim wc As New QSSNetRestClients.WebApiSyncCalls(Of QSSNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRBRecsDTO)
        ' On failure the service writes its error text into errMessage. On success returnXPIRBdto holds
        ' the record as stored.
        If wc.UpDateSingleRecord(Of QSSNetRestClients.DTO.HRSPay.Talrabex.SendXPIRBRecsDTO)("/XPIR/UpdateXPIRB/", returnXPIRBdto, errMessage, sendXPIRBdto) = True Then
            DisplayStatus("Update Successful")

            ' Replacing the held record means the next save sends the keys and flags as the
            ' service now stores them.
            _CurrentXPIBRec = returnXPIRBdto
            DisplayData()
            Try
                ' The owner is expected to be frmXPIR00 so its list line can be refreshed. Any
                ' other owner, or none, throws inside the Try, and the save still counts as done.
                CType(Owner, frmXPIR00).UpdateLine(returnXPIRBdto)
            Catch ex As Exception

            End Try


            ' Cleared last, because DisplayData just fired the change handlers that set the flag
            ' again.
            _IsDirty = False
        Else
            Try
                ' Quote characters are removed before display. The Try stops a Nothing message
                ' from ending the method before DisplayStatus runs.
                errMessage = errMessage.Replace("""", "")
            Catch ex As Exception

            End Try

            DisplayStatus(errMessage)
        End If


    End Sub
    ''' <summary>
    ''' Stores the caller, then closes. The close still goes through FormClosing and its dirty
    ''' check.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub

    Public Sub ResetDirtyFlag()
        ' Reset Dirty Flag.  This should be called whenever the form 
        ' is considered to have changes that need to be updated.  Use
        ' IsDirty to test if changes have been made to the data on the form
        _IsDirty = False
    End Sub
    ' Display current mode in statusbar
    Public Sub DisplayMode()
        ' The Mode setter may run before Load creates the manager, and then nothing is shown.
        ' SetUpStatusStrips calls DisplayMode again once the panel exists.
        If Not _SSManager Is Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If

    End Sub

    ' Display current record data in the fields
    Public Sub DisplayData()
        If Not _CurrentXPIBRec Is Nothing Then
            With _CurrentXPIBRec
                Me.qtxtSeqNo.Text = .SeqNo.ToString
                Me.qtxtJobClass.Text = .JobClass.Trim
                ' The dates are nullable. A missing date yields Date's default value instead of
                ' throwing.
                Me.qdateDateFrom.Value = .DateStart.GetValueOrDefault()
                Me.qdateDateTo.Value = .DateEnd.GetValueOrDefault()
                Me.qtxtEarnType.Text = .EarnType.Trim
                Me.qtxtTransCode.Text = .EarnTransCode.Trim
                ' Numbers are shown with their default ToString formatting. SaveData parses this
                ' same text back with CDec.
                Me.qtxtUnits.Text = .Units.ToString.Trim
                Me.qtxtPayRate.Text = .PayRate.ToString.Trim
                Me.qtxtEarnRate.Text = .EarnAmount.ToString.Trim
                Me.qtxtEarnMonths.Text = .EarningMonths.ToString.Trim
                Me.qtxtRetPlanCode.Text = .RetPlanCode.Trim
                Me.qtxtPayBasic.Text = .PayBasis.Trim
                Me.qtxtRetAnnualBase.Text = .RetAnnualBase.ToString.Trim
                Me.qtxtTypeCD.Text = .TypeCD.Trim
                Me.qtxtRetEarnedAmt.Text = .RetEarnAmount.ToString.Trim
                Me.qtxtSessionType.Text = .SessionType.Trim
                Me.qtxtRetStatus.Text = .RetStatus.Trim
                Me.qtxtSubInd.Text = .SubInd.Trim
                Me.qtxtRetSpecInd.Text = .RetSpecInd.Trim
                Me.qtxtPercent.Text = .Percentage.ToString.Trim
                ' The audit values are display only, and SaveData never reads them back.
                Me.qtbAuditDate.Text = .AuditDateTime.ToString
                Me.qtbAuditID.Text = .AuditId


            End With
        End If
    End Sub


    Private Sub DisplayEmployeeName(ByVal EmpName As String)

        Try
            ' Finds the label by the name "EmployeePanel" that SetUpStatusStrips gave it. A
            ' missing manager or label is swallowed.
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Logging and display sit in separate Try blocks, so a logging failure still lets the message
    ''' reach the status strip. Before Load, only the logging step can run.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging = True Then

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
    ''' Set by any text or date change. It is cleared by Load, ResetDirtyFlag, an accepted employee
    ''' change and a successful save.
    ''' </summary>
    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property

    Private Sub PrintForm()
        QSSFormPrinter.PrintForm(Me, True, True)
    End Sub

    ' Setup form menus and buttons with small icons
    ' and larger icons
    Private Sub SetupMenuIcons()

        ' Each SetupMenuAndButton call gives one menu item and its matching toolbar button the
        ' same named icon.
        Me.Icon = QSSGlobal.GetQSSIcon("icoCONTACT24")
        SetupMenuAndButton(Me.tsmSave, Me.tsbSave, "icoDISJ24", Nothing)
        SetupMenuAndButton(Me.tsmSaveClose, Me.tsbSaveClose, "icoFOLDERANDDISK24", Nothing)
        SetupMenuAndButton(Me.tsmPrint, Me.tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(Me.tsmClose, Me.tsbClose, "icoEXITS24", Nothing)

    End Sub
    '
    ' Setup status strips and databasing mode display
    Private Sub SetUpStatusStrips()

        _SSManager = New QSSStatusStripManager(Me)
        ' The last argument is the mode the manager starts with. DisplayMode below replaces it
        ' with the form's current Mode.
        _SSManager.SetUpStatusStrips(True, _
                                     True, _
                                     True, _
                                     True, _
                                     True, _
                                     True, _
                                     True, _
                                     True, _
                                     True, _
                                     QSSEnumerations.QSSStatusStripMode.HorizontalFill, _
                                     QSSEnumerations.DATA_FORM_MODE.CHANGE_MODE)

        Try
            Dim sbMessage As ToolStripItem = _SSManager.MessagePanel
            Dim sbProgress As ToolStripItem = _SSManager.ProgressbarPanel
            Dim sbDatabaseMode As ToolStripItem = _SSManager.DataAccessModePanel
            Dim sbEmp As ToolStripItem
            ' BORDER3DSTYLE , BORDERSIDES property needs to be set, so the employee
            ' panel is added here directly
            sbEmp = _SSManager.UpperStatusStrip.Items.Add("")

            TryCast(sbEmp, System.Windows.Forms.ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(sbEmp, System.Windows.Forms.ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            sbEmp.DisplayStyle = ToolStripItemDisplayStyle.Text
            sbEmp.Name = "EmployeePanel"
            sbEmp.AutoSize = True
            sbEmp.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
            sbEmp.Text = "Employee Name"
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(sbEmp)
            _SSManager.UpperStatusStrip.Items.Add(sbMessage)
            _SSManager.UpperStatusStrip.Items.Add(sbProgress)
            _SSManager.UpperStatusStrip.Items.Add(sbDatabaseMode)

        Catch ex As Exception
        End Try

        ' The panel shows the current Mode. DisplayMode replaces it when Mode is assigned.
        DisplayMode()
        ' The progress bar starts hidden. In Marquee style it animates continuously, so the range
        ' and step settings do not show any measured progress.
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


        ' Both strips get the same opaque background colour.
        _SSManager.LowerStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
        _SSManager.UpperStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))

    End Sub

    ''' <summary>
    ''' Builds "LAST, FIRST" and then appends a space and the trimmed middle initial. For example,
    ''' LAST, FIRST and M give "LAST, FIRST M".
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String
        Dim sb As New System.Text.StringBuilder

        sb.Append(Trim(emp.LastName))
        sb.Append(",")
        sb.Append(Space(1))
        sb.Append(Trim(emp.FirstName))
        If Not Trim(emp.MiddleInitial) Is Nothing Then
            sb.Append(Space(1))
            sb.Append(Trim(emp.MiddleInitial))

        End If
        Return sb.ToString
    End Function
    ''' <summary>
    ''' Add and change modes enable all four save items, and view mode disables them. Any other mode
    ''' value leaves the items as they were.
    ''' </summary>
    Private Sub EnableDisableFields()

        ' Update Enable and Disable Menu 
        Select Case Mode

            Case QSSEnumerations.DATA_FORM_MODE.ADD_MODE
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True

            Case QSSEnumerations.DATA_FORM_MODE.CHANGE_MODE
                tsmSave.Enabled = True
                tsbSave.Enabled = True
                tsmSaveClose.Enabled = True
                tsbSaveClose.Enabled = True

            Case QSSEnumerations.DATA_FORM_MODE.VIEW_MODE
                tsmSave.Enabled = False
                tsbSave.Enabled = False
                tsmSaveClose.Enabled = False
                tsbSaveClose.Enabled = False
        End Select
    End Sub

    Private Function GetSaveData() As Boolean
        Return True
    End Function

    Private Function EDFromEmployeePoolArray(ByVal IDX As Integer) As Employee.EMP_DATA
        Dim tepEmp As New Employee(EmployeeLoader.EmployeePoolArray(IDX).District, EmployeeLoader.EmployeePoolArray(IDX).SSN)

        ' Converts the pool entry at IDX into an EMP_DATA structure.
        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
    End Function

    Private Sub frmXPIREditB_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' After this, a CurrentEmployee assignment with a different SSN is ignored, because the
        ' setter needs the form to be loaded.
        _IsLoaded = False
    End Sub

    Private Function Description() As String
        ' The same fixed text is used for the window caption and for the close confirmation.
        Return _DEFAULTDESC
    End Function

    Private Sub tsmShowThis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmShowThis.Click
        ' This handler and the five that follow convert the current employee structure to an
        ' Employee. They then ask EmployeeLoader to show, close or minimize the data forms for
        ' this employee or for the others.
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmShowOthers.Click
        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpThis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCloseEmpThis.Click
        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpOthers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmCloseEmpOthers.Click
        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeThis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeOthers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub

    ''' <summary>
    ''' Covers the seventeen editable text boxes, and fires on code-driven changes as well.
    ''' qtxtSeqNo is not included, and SaveData does not read it.
    ''' </summary>
    Private Sub qtxtJobClass_TextChanged(sender As Object, e As EventArgs) Handles qtxtJobClass.TextChanged, qtxtEarnType.TextChanged, qtxtTransCode.TextChanged, _
        qtxtUnits.TextChanged, qtxtPayRate.TextChanged, qtxtEarnRate.TextChanged, qtxtEarnMonths.TextChanged, qtxtRetPlanCode.TextChanged, qtxtPayBasic.TextChanged, _
        qtxtRetAnnualBase.TextChanged, qtxtTypeCD.TextChanged, qtxtRetEarnedAmt.TextChanged, qtxtSessionType.TextChanged, qtxtRetStatus.TextChanged, qtxtSubInd.TextChanged, _
        qtxtRetSpecInd.TextChanged, qtxtPercent.TextChanged

        _IsDirty = True
    End Sub

    ''' <summary>
    ''' Either date changing marks the form dirty, including when DisplayData sets the dates.
    ''' </summary>
    Private Sub qdateDateFrom_ValueChanged(sender As Object, e As EventArgs) Handles qdateDateFrom.ValueChanged, qdateDateTo.ValueChanged
        _IsDirty = True
    End Sub

End Class
