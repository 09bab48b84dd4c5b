' Collects a reporting period, earnings and arrears periods and up to several pay-history codes,
' then submits a load job through `_LoadSTRSorPERS` over `_MySocketProxy`. Period status is
' fetched asynchronously. `GetData` and `CheckPeriod` write search parameters into `_MTransCtl`,
' attach a one-shot handler to `NotifyGetRecordsDone`, and call `GetRecords`. That handler then
' detaches itself and stores the result. `CheckPeriods` depends on `SetPrevPeriod` having filled
' `_PrevMonth`/`_PrevYear`. It walks back month by month until a usable period is found, and the
' period it picks becomes the default for `SetupFields`. Status text goes through `DisplayStatus`,
' which also appends to the status log when logging is on.
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass

Partial Friend Class frmPERSLoad
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The menu item closes through `CloseForm`, which records the sender in `_CloseCaller`. The
    ''' toolbar button below closes directly and leaves `_CloseCaller` unchanged.
    ''' </summary>
    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        CloseForm(sender)
    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item share this path. `SubmitData` does not read its
    ''' argument, so `Nothing` is passed.
    ''' </summary>
    Private Sub tsbSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSubmit.Click, tsmSubmit.Click
        SubmitData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrintForm.Click, tsmPrint.Click
        PrintForm()
    End Sub

    ''' <summary>
    ''' Hovering over any of these menu or toolbar items brings the form to the front, but only when
    ''' the user setting is on.
    ''' </summary>
    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles FileToolStripMenuItem.MouseEnter, tsbSubmit.MouseEnter, tsbPrintForm.MouseEnter, tsbClose.MouseEnter, tsmOptions.MouseEnter
        If SettingsActivateWindowOnMouseHover Then
            Me.Activate()
        End If
    End Sub

    ''' <summary>
    ''' A new search dialog is created each time and stored in the event-bound field. That way the
    ''' `_ResultsReturned` and `_Cancelled` handlers at the end of this class are attached to the
    ''' instance being shown.
    ''' </summary>
    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSearch.Click, tsbSearch.Click
        _frmSearchPERSLoadHistory = New frmSearchPERSLoadHistory()
        _frmSearchPERSLoadHistory.ShowDialog()
    End Sub


    Private Sub PrintForm()
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub SetupMenuIcons()

        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
        SetupMenuAndButton(tsmSubmit, tsbSubmit, "icoEXECUTE24", Nothing)
        SetupMenuAndButton(tsmPrint, tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(tsmSearch, tsbSearch, "icoBINOCULR24", Nothing)
        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)
    End Sub
    Sub ValidateData(ByVal data As Object)

    End Sub

    ''' <summary>
    ''' Each required field is checked in screen order. The first empty one shows a status message
    ''' and a message box and returns before any job parameters reach `_LoadSTRSorPERS`. Any
    ''' exception while building the parameters is reported the same way and also stops the submit.
    ''' </summary>
    Sub SubmitData(ByVal data As Object)
        Dim TryAgain As MsgBoxResult
        Dim hldDiNo = ZeroPad(UserDiNo, 3)
        DisplayStatus("")
        Try
            Dim hld As New LoadSTRSorPERS.SubmitParms("dummy")   '' Instantiate the container in the namespace for the LOAD .stream file module
            hld.RetirementType = LoadSTRSorPERS.eRetirementSystem.PERS

            ' Pads the district on the left to three characters, so "7" becomes "007".
            hld.District = UserDiNo.PadLeft(3, "0")
            hld.Year = getFullYear(UserYear)
            hld.Site = UserSite
            hld.StreamFile = "rca120st.!pjsch.!pact"
            ' `RTrim` removes only trailing spaces, so a box holding nothing but spaces counts as
            ' empty.
            If RTrim(qtxtYear.Text).Length < 1 Then
                DisplayStatus("Please enter a reporting year")
                MsgBox("Please enter a reporting year")
                Exit Sub
            End If
            hld.ReportPeriodYear = RTrim(qtxtYear.Text)

            If RTrim(qcboMonthID.Text).Length < 1 Then
                DisplayStatus("Please enter a reporting month")
                MsgBox("Please enter a reporting month")
                Exit Sub
            End If
            ' Only the first two characters of the month-ID text are sent. If the text is shorter
            ' than two characters, `Substring` throws, and the outer `Catch` shows that message
            ' instead.
            hld.ReportPeriodMonth = RTrim(qcboMonthID.Text.Substring(0, 2))

            If RTrim(qtEarnMonth.Text).Length < 1 Then
                DisplayStatus("Please enter an earnings month")
                MsgBox("Please enter an earnings month")
                Exit Sub
            End If
            ' The earnings and arrears values are copied exactly as typed, without the trimming
            ' applied to the reporting year.
            hld.EarningsMonth = qtEarnMonth.Text

            If RTrim(qtEarnYear.Text).Length < 1 Then
                DisplayStatus("Please enter an earnings year")
                MsgBox("Please enter an earnings year")
                Exit Sub
            End If
            hld.EarningsYear = qtEarnYear.Text

            If RTrim(qtArrMonth.Text).Length < 1 Then
                DisplayStatus("Please enter an Arrears month")
                MsgBox("Please enter an Arrears month")
                Exit Sub
            End If
            hld.ArrearsMonth = qtArrMonth.Text

            If RTrim(qtArrYear.Text).Length < 1 Then
                DisplayStatus("Please enter a arrears year")
                MsgBox("Please enter a arrears year")
                Exit Sub
            End If
            hld.ArrearsYear = qtArrYear.Text


            ' A closed status ("C") in `_TransCtlRec`, the record last stored by
            ' `TransCtlDataRcvd`, blocks the submit.
            GetData()
            If _TransCtlRec.MtcStatus = "C" Then
                DisplayStatus("Unable to continue because this Reporting Period isn't open")
                MsgBox("Unable to continue because this Reporting Period isn't open")
                Exit Sub
            End If

            ' A control record counted as new (status `Nothing`, a space or "N") is sent as "Z".
            ' Any other open status is sent as a single space.
            If IsTransCtlNew() Then
                hld.MTCStatus = "Z"
            Else
                hld.MTCStatus = " "
            End If

            ' `cnt` starts at -1 so the first non-empty pay-history box lands in slot 0. Boxes are
            ' taken in the order of `GroupBox1.Controls`, not by the number in their names. A
            ' leading "PA" in either case is stripped, so "PA123" is stored as "123". If storing a
            ' value throws, `cnt` is stepped back so the next box reuses that slot.
            Dim cnt = -1
            For Each ctl As Control In Me.GroupBox1.Controls
                If ctl.Name.Contains("qtbPayHist") And ctl.Text.ToString.Length > 0 Then
                    Try
                        cnt += 1
                        Dim tmp As String = ctl.Text.ToString
                        If Strings.Left(tmp, 2).ToUpper = "PA" Then
                            tmp = Mid(tmp, 3)
                        End If
                        hld(cnt) = tmp
                    Catch ex As Exception
                        cnt -= 1
                    End Try

                End If
            Next

            ' The parameter container is handed over only after every check above has passed.
            _LoadSTRSorPERS.FileParms = hld


        Catch ex As Exception
            DisplayStatus(ex.Message)
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ' `DoEvents` lets the status strip repaint before `SubmitJob` runs.
        DisplayStatus("Submitting job ...")
        System.Windows.Forms.Application.DoEvents()
        __LastLinkNodeText = Description()
        _LoadSTRSorPERS.SubmitJob(_MySocketProxy)
        ' The recent-jobs menu is refreshed after every submit attempt, whether or not the file
        ' and logging checks below pass.
        SetJobHistoryMenuState(tsmRecentJobs)

        ' The form stays open when files are missing, so names can be corrected and resubmitted.
        ' It also stays open when the job was submitted but logging failed. Only a fully
        ' successful submit closes it.
        If Not _LoadSTRSorPERS.FilesOK Then
            DisplayStatus("No files or one or more files were not found.")
            TryAgain = MsgBox("No files or one or more files were not found." &
                              ControlChars.CrLf & ControlChars.CrLf &
                              "Please check your file names and try again.", vbExclamation, "Submit Job")
            Exit Sub
        End If
        If Not _LoadSTRSorPERS.LoggingOK Then
            DisplayStatus("Submit suceeded, but there was an error logging the job")
            MessageBox.Show("Submit suceeded, but there was an error logging the job" & vbCrLf & _LoadSTRSorPERS.LoggingErrorInfo, "Submit Job", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        DisplayStatus("Submit suceeded")
        Me.Close()

    End Sub


    ''' <summary>
    ''' This is a one-shot completion handler: it detaches itself first. Only status "03" clears the
    ''' dirty flag, marks the record saved and closes the form. Any other status just displays the
    ''' message and leaves the flags as they are.
    ''' </summary>
    Private Sub FinishedUpdating(ByVal UpdateStatus As String, ByVal msg As String)
        RemoveHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating
        If UpdateStatus <> "03" Then
            DisplayStatus(msg)
            Exit Sub
        End If
        _IsDirty = False
        _IsSaved = True
        DisplayStatus("Record was successfully updated.")
        CloseForm(Nothing)
    End Sub

    ''' <summary>
    ''' Stores the caller in `_CloseCaller` before closing. Passing `Nothing` leaves no caller
    ''' recorded.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub

    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

    ''' <summary>
    ''' Creates the status strip manager bound to this form and starts it in narrow style and
    ''' `QUERY` mode.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True,
        TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.NarrowStyle, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.QUERY)
    End Sub
    ''' <summary>
    ''' Does nothing when there is no manager, no mode panel, or the panel is hidden.
    ''' </summary>
    Public Sub DisplayMode()
        If _SSManager IsNot Nothing Then
            If _SSManager.DataAccessModePanel Is Nothing Then Exit Sub
            If _SSManager.DataAccessModePanel.Visible = True Then
                _SSManager.DataAccessModePanel.Text = ModeString(Mode)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Logging and the status strip update each sit in their own `Try`. A logging failure therefore
    ''' cannot stop the strip update, and neither can throw back to callers such as the `Catch`
    ''' block in `SubmitData`.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception

        End Try
        Try
            If _SSManager IsNot Nothing Then
                _SSManager.setStatusMessage(message)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Like `DisplayMode`, this only writes when the manager exists and its user-security panel
    ''' exists and is visible.
    ''' </summary>
    Public Sub DisplayUsersec(ByVal us As String)
        If _SSManager IsNot Nothing Then
            If _SSManager.UsersecPanel Is Nothing Then Exit Sub
            If _SSManager.UsersecPanel.Visible = True Then
                _SSManager.setUsersecString(us)
            End If
        End If
    End Sub

    Private Sub _MTransCtl_DisplayStatusMessage(ByVal msg As String) Handles _MTransCtl.DisplayStatusMessage
        DisplayStatus(msg)
    End Sub
    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property

    ''' <summary>
    ''' Reads the current search parameters, overwrites the system, month and year, and writes them
    ''' back, so any other parameter fields keep their values. The month is the first two characters
    ''' of the month-ID text and the year the first four of the year box. The handler is attached
    ''' before `GetRecords` so the completion is caught, and `TransCtlDataRcvd` removes it so
    ''' repeated calls do not stack handlers.
    ''' </summary>
    Private Sub GetData()
        Dim hld As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms
        lblStatus.Text = "Determining Reporting Period Status"
        hld.RetirementSystem = MTransCtl.eRetirementSystem.PERS
        hld.Month = Strings.Left(qcboMonthID.Text, 2)
        hld.Year = Strings.Left(qtxtYear.Text, 4)
        _MTransCtl.SearchParms = hld
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        _MTransCtl.GetRecords(_MySocketProxy)
    End Sub

    ''' <summary>
    ''' A missing status, a single space or "N" all mean the period has no record yet. Any other
    ''' value, including "C", "O" and "R", is treated as existing.
    ''' </summary>
    Private Function IsTransCtlNew() As Boolean
        If _TransCtlRec.MtcStatus Is Nothing OrElse _TransCtlRec.MtcStatus = " " OrElse _TransCtlRec.MtcStatus = "N" Then
            IsTransCtlNew = True
        Else
            IsTransCtlNew = False
        End If
    End Function

    ''' <summary>
    ''' Maps the fetched status to the label text. A failure while reading the record is swallowed,
    ''' and the form is still refreshed afterwards. Submit enablement here comes from the
    ''' `_IsOpenPeriod`/`_IsNewPeriod` flags set by `CheckPeriodResponse`, not from the record just
    ''' fetched.
    ''' </summary>
    Private Sub TransCtlDataRcvd()
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        Try
            _TransCtlRec = _MTransCtl.Requested_MTransCtl
            lblStatus.Text = "Reporting Period Status:"
            Select Case _TransCtlRec.MtcStatus
                Case "C"
                    lblStatus.Text = "Reporting Period Status: Closed"
                Case "O"
                    lblStatus.Text = "Reporting Period Status: Open"
                Case "R"
                    lblStatus.Text = "Reporting Period Status: Reopened"
                Case "N", " ", Nothing
                    lblStatus.Text = "Reporting Period Status: New"
                Case Else
                    lblStatus.Text = "Reporting Period Status: Unknown"
            End Select

        Catch
        End Try
        SetupFields()
        CheckSubmitEnable()
        _IsDirty = False
        ' Releasing the hold runs `SetFormMode` after `CheckSubmitEnable`. In `QUERY` and `UPDATE`
        ' modes the mode therefore decides the submit buttons, while other modes keep the result
        ' of `CheckSubmitEnable`.
        FormHolding(False)
        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CloseProgress()
    End Sub

    ''' <summary>
    ''' Only the form's top-level controls are touched, and only those whose `Enabled` state equals
    ''' `onhold` are flipped. Releasing (`False`) enables every disabled top-level control, then
    ''' reapplies the mode rules.
    ''' </summary>
    Private Sub FormHolding(ByVal onhold As Boolean)
        Dim hld As Control
        For Each hld In Me.Controls
            If hld.Enabled = onhold Then
                Try
                    hld.Enabled = Not onhold
                Catch
                End Try
            End If
        Next
        If onhold = False Then SetFormMode()
    End Sub

    Private Sub SetFormMode()
        Select Case Mode
            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.QUERY
                tsbSubmit.Enabled = False
                tsmSubmit.Enabled = False
            Case TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.UPDATE
                tsbSubmit.Enabled = True
                tsmSubmit.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' A numeric year shorter than four characters is expanded by `getFullYear` before the status
    ''' refresh. Non-numeric text triggers nothing.
    ''' </summary>
    Private Sub qtxtYear_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles qtxtYear.Leave
        If IsNumeric(qtxtYear.Text) Then
            If qtxtYear.Text.Trim.Length < 4 Then qtxtYear.Text = getFullYear(qtxtYear.Text)
            GetData()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the month-ID list for the chosen month and then restores the previous month-ID
    ''' position. No previous selection (-1) becomes 0. For month indexes below 13, a previous
    ''' position above 6 also becomes 0. Any failure, such as the position being out of range for
    ''' the new list, is swallowed.
    ''' </summary>
    Private Sub qcboMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles qcboMonth.SelectedIndexChanged
        Try
            Dim hldindex As Integer = qcboMonthID.SelectedIndex
            If hldindex < 0 Then hldindex = 0
            LoadPERSMonthIDCombo(qcboMonthID, qcboMonth.SelectedIndex)
            If qcboMonth.SelectedIndex < 13 Then

				If hldIndex > 6 Then hldIndex = 0

			End If

			qcboMonthID.SelectedIndex = hldindex
		Catch ex As Exception
		
        End Try
    End Sub

    ''' <summary>
    ''' The status is refreshed only when a year has been entered.
    ''' </summary>
    Private Sub qcboMonthID_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles qcboMonthID.SelectedIndexChanged
        If Trim(qtxtYear.Text) <> "" Then
            GetData()
        End If
    End Sub

	''' <summary>
	''' Lowercase letters are raised to uppercase by subtracting 32 from the code, so "b" (98)
	''' becomes "B" (66). Anything other than a letter, a digit or backspace (code 8) is discarded.
	''' </summary>
	Private Sub PayHist_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles qtbPayHist03.KeyPress, qtbPayHist02.KeyPress, qtbPayHist01.KeyPress, qtbPayHist25.KeyPress, qtbPayHist24.KeyPress, qtbPayHist23.KeyPress, qtbPayHist22.KeyPress, qtbPayHist21.KeyPress, qtbPayHist20.KeyPress, qtbPayHist19.KeyPress, qtbPayHist18.KeyPress, qtbPayHist17.KeyPress, qtbPayHist16.KeyPress, qtbPayHist15.KeyPress, qtbPayHist14.KeyPress, qtbPayHist13.KeyPress, qtbPayHist12.KeyPress, qtbPayHist11.KeyPress, qtbPayHist10.KeyPress, qtbPayHist09.KeyPress, qtbPayHist08.KeyPress, qtbPayHist07.KeyPress, qtbPayHist06.KeyPress, qtbPayHist05.KeyPress, qtbPayHist04.KeyPress
		If e.KeyChar >= "a" And e.KeyChar <= "z" Then
			e.KeyChar = Chr(Asc(e.KeyChar) - 32)
		ElseIf (e.KeyChar < "A" Or e.KeyChar > "Z") _
		    And (e.KeyChar < "0" Or e.KeyChar > "9") _
		    And Asc(e.KeyChar) <> 8 Then
			e.Handled = True
		End If
	End Sub

	''' <summary>
	''' When a pay-history box gets focus, its selection starts at the first character. A sender
	''' that is not this text-box type is ignored.
	''' </summary>
	Private Sub PayHist_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbPayHist03.GotFocus, qtbPayHist02.GotFocus, qtbPayHist01.GotFocus, qtbPayHist25.GotFocus, qtbPayHist24.GotFocus, qtbPayHist23.GotFocus, qtbPayHist22.GotFocus, qtbPayHist21.GotFocus, qtbPayHist20.GotFocus, qtbPayHist19.GotFocus, qtbPayHist18.GotFocus, qtbPayHist17.GotFocus, qtbPayHist16.GotFocus, qtbPayHist15.GotFocus, qtbPayHist14.GotFocus, qtbPayHist13.GotFocus, qtbPayHist12.GotFocus, qtbPayHist11.GotFocus, qtbPayHist10.GotFocus, qtbPayHist09.GotFocus, qtbPayHist08.GotFocus, qtbPayHist07.GotFocus, qtbPayHist06.GotFocus, qtbPayHist05.GotFocus, qtbPayHist04.GotFocus
		Try
			Dim tmp As TextBoxBase
			tmp = CType(sender, TELTANORSystem.GUI.Controls.TELTANORTextBox)
			tmp.SelectionStart = 0
			tmp.SelectionLength = qtbPayHist13.ToString.Length
		Catch
		End Try
	End Sub

	''' <summary>
	''' Submit is disabled first and re-enabled only when the last period check found an open or new
	''' period.
	''' </summary>
	Private Sub CheckSubmitEnable()
		tsbSubmit.Enabled = False
		tsmSubmit.Enabled = False
        If _IsOpenPeriod = True Or _IsNewPeriod = True Then
			tsbSubmit.Enabled = True
			tsmSubmit.Enabled = True
		End If

	End Sub

	''' <summary>
	''' Computes the calendar month before today, with month 1 wrapping to 12 of the previous year.
	''' `CheckPeriods` starts from this value.
	''' </summary>
	Private Sub SetPrevPeriod()
		Dim hldHoldMonth As Integer = Now.Month
		Dim hldHoldYear As Integer = Now.Year
		If Now.Month <> 1 Then
			hldHoldMonth = Now.Month - 1
		Else
			hldHoldMonth = 12
			hldHoldYear -= 1
		End If
		_PrevMonth = hldHoldMonth
		_PrevYear = hldHoldYear
	End Sub

	''' <summary>
	''' Checks at most three periods: the stored previous month, then one and two months before it.
	''' It stops at the first that is open, reopened or new. For the first two checks it pumps
	''' messages until `CheckPeriodResponse` clears `_DoingPerCheck`. The third request is issued
	''' without waiting, so its flags change whenever that response arrives.
	''' </summary>
	Private Sub CheckPeriods()
		' Checks and finds the next open month 
		Dim CheckMonth As Integer
		Dim CheckYear As Integer
		Dim ret() As Integer

		CheckMonth = _PrevMonth
		CheckYear = _PrevYear
		_PeriodChecks = 0
		CheckPeriod(CheckMonth, CheckYear)
		Do While _DoingPerCheck = True
			System.Windows.Forms.Application.DoEvents()
		Loop

		If Not (_IsOpenPeriod = True Or _IsNewPeriod = True) Then
			ret = GetPriorPeriod(CheckMonth, CheckYear)
			CheckMonth = ret(0)
			CheckYear = ret(1)
			CheckPeriod(CheckMonth, CheckYear)
			Do While _DoingPerCheck = True
				System.Windows.Forms.Application.DoEvents()
			Loop

			If Not (_IsOpenPeriod = True Or _IsNewPeriod = True) Then
				ret = GetPriorPeriod(CheckMonth, CheckYear)
				CheckMonth = ret(0)
				CheckYear = ret(1)
				CheckPeriod(CheckMonth, CheckYear)
			End If
		End If
	End Sub

	''' <summary>
	''' Returns {month, year} for the month before the given one. For example, (3, Y) gives (2, Y)
	''' and (1, Y) gives (12, Y-1).
	''' </summary>
	Private Function GetPriorPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer) As Integer()
		Dim ret(1) As Integer
		If PerMonth <> 1 Then
			PerMonth -= 1
		Else
			PerMonth = 12
			PerYear -= 1
		End If
		ret(0) = PerMonth
		ret(1) = PerYear

		Return ret
	End Function
	''' <summary>
	''' `_DoingPerCheck` is raised before the request so the wait loop in `CheckPeriods` blocks
	''' until the response. `_CheckMonth`/`_CheckYear` let the response adopt this period if it
	''' turns out to be new. The month is zero-padded, so 3 becomes "03".
	''' </summary>
	Private Sub CheckPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer)
		_DoingPerCheck = True
		_CheckMonth = PerMonth
		_CheckYear = PerYear
        Dim hld As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms
        hld.RetirementSystem = MTransCtl.eRetirementSystem.PERS
        hld.Month = ZeroPad(PerMonth, 2)
        hld.Year = PerYear
        _MTransCtl.SearchParms = hld
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        _MTransCtl.GetRecords(_MySocketProxy)
    End Sub

	''' <summary>
	''' Open and reopened periods move `_PrevMonth`/`_PrevYear` to the record's own reporting
	''' period, while a new period adopts the month that was checked. Closed and unknown statuses
	''' leave them unchanged, so the next check steps back from the same point. Any exception is
	''' handled exactly like a New status. The counter and `_DoingPerCheck` are updated last, so the
	''' wait loop resumes only after the flags are set.
	''' </summary>
	Private Sub CheckPeriodResponse()
        'Check the status and set the ready-to-go flag if it's open
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        Try
            Dim TransCtlRec As TELTANORSystem.Databases.RETSYS.M_TRANS_CTL = _MTransCtl.Requested_MTransCtl
            Select Case TransCtlRec.MtcStatus
                Case "C"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = False
                    _IsNewPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Closed"
                Case "O"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _IsNewPeriod = False
                    _PrevYear = CInt(getFullYear(TransCtlRec.MtcRepYear))
                    _PrevMonth = CInt(TransCtlRec.MtcRepMonth)

                    _PeriodStatusMsg = "Reporting Period Status: Open"
                Case "R"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _IsNewPeriod = False
                    _PrevYear = CInt(getFullYear(TransCtlRec.MtcRepYear))
                    _PrevMonth = CInt(TransCtlRec.MtcRepMonth)

                    _PeriodStatusMsg = "Reporting Period Status: Reopened"
                Case "N", " ", Nothing
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _IsNewPeriod = True
                    _PrevMonth = _CheckMonth
                    _PrevYear = _CheckYear
                    _PeriodStatusMsg = "Reporting Period Status: New"
                Case Else
                    _IsExistingPeriod = False
                    _IsNewPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Unknown"
            End Select

        Catch ex As Exception
            _IsExistingPeriod = False
            _IsOpenPeriod = False
            _IsNewPeriod = True
            _PrevMonth = _CheckMonth
            _PrevYear = _CheckYear
            _PeriodStatusMsg = "Reporting Period Status: New"
        End Try
        _PeriodChecks += 1
        _DoingPerCheck = False
    End Sub

    ''' <summary>
    ''' When a numeric year and a month are shown, the earnings period comes from them, with month =
    ''' list index + 1. Otherwise it falls back to the period chosen by the period checks. Arrears
    ''' is always the month before earnings. For example, index 0 with year Y gives earnings 01/Y
    ''' and arrears 12/Y-1.
    ''' </summary>
    Private Sub SetupFields()
        Dim thisperiod(1) As Integer
        Dim MCRMonth As Integer
        Dim MCRYear As Integer

        If IsNumeric(Trim(qtxtYear.Text)) And Trim(qcboMonth.Text) <> "" Then
            MCRMonth = qcboMonth.SelectedIndex + 1
            MCRYear = qtxtYear.Text
        Else
            MCRMonth = _PrevMonth
            MCRYear = _PrevYear
        End If
        qtEarnMonth.Text = ZeroPad(MCRMonth, 2)
        qtEarnYear.Text = MCRYear

        thisperiod = GetPriorPeriod(MCRMonth, MCRYear)
        MCRMonth = thisperiod(0)
        MCRYear = thisperiod(1)
        qtArrMonth.Text = ZeroPad(MCRMonth, 2)
        qtArrYear.Text = MCRYear
    End Sub

    Private Sub _frmSearchPERSLoadHistory__Cancelled() Handles _frmSearchPERSLoadHistory._Cancelled

    End Sub
    ''' <summary>
    ''' Records picked in the search dialog are handed to `PopulateBoxes`.
    ''' </summary>
    Private Sub _frmSearchPERSLoadHistory__ResultsReturned(LoadHistoryRecords() As String) Handles _frmSearchPERSLoadHistory._ResultsReturned
       PopulateBoxes(LoadHistoryRecords)
    End Sub

End Class
