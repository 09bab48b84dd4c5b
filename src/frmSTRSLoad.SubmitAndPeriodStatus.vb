
Imports QSSSystem.Databases.CONTROL.My_Jobs_Vts
Imports QSSSystem
Imports QSSSystem.ConstantsAndStructures
Imports QSSSystem.GUI.Controls
Imports QSSSystem.QSSNetBase.QSSGlobal

Partial Friend Class frmSTRSLoad
    Inherits System.Windows.Forms.Form

#Region "Constructor and Load Form"

    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetUpStatusStrips()
        SetupMenuIcons()
        SetupToolbar()
        SetupFormLocSize(Me, SettingsSTRSLOADFormLocSize, False)
        ' Controls stay disabled until TransCtlDataRcvd releases them after the first retrieval.
        FormHolding(True)
        ' Must run before CheckPeriods, because it seeds _PrevMonth and _PrevYear.
        SetPrevPeriod()
        CheckPeriods()
        ' Waits until three period checks have finished, or until one finds an open, reopened or
        ' new period. DoEvents keeps pumping messages so CheckPeriodResponse can run. This loop
        ' also covers the third check, which CheckPeriods starts but does not wait for.
        While _PeriodChecks <> 3 And _IsOpenPeriod = False And _IsNewPeriod = False     'When the records have been checked.
            Application.DoEvents()
        End While
        ' Months 1-12 map to indexes 0-11. _PrevMonth holds whatever the period checks left.
        qcboMonth.SelectedIndex = _PrevMonth - 1        'Set the dropdown to the latest CLOSED period.
        ' Setting SelectedIndex in code does not raise SelectionChangeCommitted, so the handler is
        ' called directly to reload qcboMonthID.
        qcboMonth_SelectionChangeCommitted(Nothing, New EventArgs)
        qtxtYear.Text = _PrevYear
        SetupFields()
        _TypeDisp = "STRS"
        ' Must follow the month, month ID and year setup, because GetData reads qcboMonthID and
        ' qtxtYear.
        GetData()

        Mode = QSSEnumerations.DATA_FORM_MODE.NEW_MODE

        ' set state of recent jobs in this menu item
        SetJobHistoryMenuState(tsmRecentJobs)

        ' set this form's entry in the main window's "Window" menu
        WindowMenu_Add(Me, Description, False)
    End Sub

    Private Sub frmSTRSLoad_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Runs on every paint. A failure here is ignored so painting still completes.
            QSSNetBase.CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "QSS/OASIS")
        Catch ex As Exception
            ' do nothing right now
        End Try
    End Sub

    Private Sub DataForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Activate()
    End Sub

#End Region

#Region "Form and Form Mode Related Variables, Properties, and Sub Routines"

    ' mode in which the form is currently operating

    Public Property Mode() As QSSEnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(value As QSSEnumerations.DATA_FORM_MODE)
            ' Assigning Mode immediately updates the submit button and menu.
            _MyMode = value
            SetFormMode()
        End Set
    End Property

#Region "Menu Items, Buttons, and Sub Routines"

    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmClose.Click
        ' Records the caller through CloseForm. tsbClose closes directly and leaves _CloseCaller
        ' unchanged.
        CloseForm(sender)
    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Close()
    End Sub

    Private Sub tsbSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSubmit.Click, tsmSubmit.Click

        SubmitData(Nothing)

    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click, tsmPrint.Click
        PrintForm()

    End Sub

    Private Sub tsbPrintForm_MouseEnter(sender As Object, e As System.EventArgs) Handles FileToolStripMenuItem.MouseEnter, tsbSubmit.MouseEnter, tsbPrintForm.MouseEnter, tsbClose.MouseEnter, tsmOptions.MouseEnter
        If SettingsActivateWindowOnMouseHover Then Activate()
    End Sub

    Private Sub tsbSearch_Click(sender As Object, e As EventArgs) Handles tsmSearch.Click, tsbSearch.Click
        ' A new search form each time, shown modally.
        _frmSearchSTRSLoadHistory = New frmSearchSTRSLoadHistory
        _frmSearchSTRSLoadHistory.ShowDialog()
    End Sub


    ''' <summary>
    ''' Prints the current form with both matting and parent info
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrintForm()
        QSSNetBase.QSSFormPrinter.PrintForm(Me, True, True)
    End Sub


    Private Sub SetupMenuIcons()
        Icon = GetQSSIcon("icoCONTACT24")

        tsmSubmit.ToolTipText = "Save"
        tsmSubmit.Image = GetQSSIcon("icoEXECUTE24").ToBitmap
        tsmPrint.ToolTipText = "Print this Form"
        tsmPrint.Image = GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        tsmClose.ToolTipText = "Close this Form"
        tsmClose.Image = GetQSSIcon("icoEXITS24").ToBitmap
        tsmSearch.Image = GetQSSIcon("icoBINOCULR24").ToBitmap
        tsbSearch.Image = tsmSearch.Image
        tsbSearch.ToolTipText = tsmSearch.Text + " [" + tsmSearch.ShortcutKeyDisplayString + "] "

        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)


    End Sub


    Private Sub SetupToolbar()
        ' button size and tooltip
        tsbSubmit.ToolTipText = tsmSubmit.Text + " [" + tsmSubmit.ShortcutKeyDisplayString + "]"
        tsbSubmit.Image = tsmSubmit.Image

        ' Tooltip and icon (clone from menu item)
        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = GetQSSIcon("icoEXITS24").ToBitmap

        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = GetQSSIcon("icoPRINTSCREEN24").ToBitmap

    End Sub


#End Region

#Region "Status Strip Handlers and Sub Routines"

#End Region

#End Region

#Region "Data Form Membership Functions"

    ' validates the data on the form
    Public Sub ValidateData(ByVal data As Object)


    End Sub

    ' this sub builds the job parameters from the form and submits the STRS load job to the server
    Public Sub SubmitData(ByVal data As Object)
        Dim DistrictNo As String = ZeroPad(QSSNETBase.QSSClass.UserDiNo, 3)    'This is for the "rca.110.st.#dist.saveact

        Dim newParms As LoadSTRSorPERS.SubmitParms
        Try
            newParms = New LoadSTRSorPERS.SubmitParms("dummy")
            newParms.RetirementType = LoadSTRSorPERS.eRetirementSystem.STRS
            ' Padded to three digits, e.g. "7" becomes "007".
            newParms.District = QSSNETBase.QSSClass.UserDiNo.PadLeft(3, "0")
            newParms.Year = getFullYear(QSSNETBase.QSSClass.UserYear)

            newParms.Site = QSSNETBase.QSSClass.UserSite

            newParms.StreamFile = "rca110st.!pjsch.!pact"

            ' Checked before assignment, so ReportPeriodYear only ever gets numeric text.
            If IsNumeric(qtxtYear.Text) = False Then
                DisplayStatus("Please enter a reporting year")
                MsgBox("Please enter a reporting year")
                Exit Sub
            End If
            newParms.ReportPeriodYear = qtxtYear.Text
            If RTrim(qcboMonth.Text).Length < 1 Then
                DisplayStatus("Please enter a reporting month")
                MsgBox("Please enter a reporting month")
                Exit Sub
            End If

            ' The first two characters of the month-ID text are the reporting month.
            newParms.ReportPeriodMonth = qcboMonthID.Text.Substring(0, 2)

            GetData(True)
            ' A closed period stops the submit before any job parameters are handed over.
            If _TransCtlRec.MtcStatus = "C" Then
                DisplayStatus("Unable to continue because this Reporting Period isn't open")
                MsgBox("Unable to continue because this Reporting Period isn't open")
                Exit Sub
            End If

            ' A new period (status Nothing, blank or "N") is sent as "Z". Any other status is sent
            ' as a blank.
            If IsTransCtlNew() Then
                newParms.MTCStatus = "Z"
            Else : newParms.MTCStatus = " "
            End If

            Dim tempDate As Date
            tempDate = CDate(dtpEarningsFrom.DateOnScreen)
            ' A date equal to 12/31/1899 is sent as six spaces, the same width as the MMddyy form.
            ' For example, month 3, day 5 of a year ending 24 gives "030524".
            If tempDate.CompareTo(#12/31/1899#) = 0 Then
                newParms.EarningsDateFrom = Space(6)
            Else : newParms.EarningsDateFrom = tempDate.ToString("MMddyy")
            End If

            tempDate = CDate(dtpEarningsTo.DateOnScreen)
            If tempDate.CompareTo(#12/31/1899#) = 0 Then
                newParms.EarningsDateTo = Space(6)
            Else : newParms.EarningsDateTo = tempDate.ToString("MMddyy")
            End If

            tempDate = CDate(dtpArrearsFrom.DateOnScreen)
            If tempDate.CompareTo(#12/31/1899#) = 0 Then
                newParms.ArrearsDateFrom = Space(6)
            Else : newParms.ArrearsDateFrom = tempDate.ToString("MMddyy")
            End If

            tempDate = CDate(dtpArrearsTo.DateOnScreen)
            If tempDate.CompareTo(#12/31/1899#) = 0 Then
                newParms.ArrearsDateTo = Space(6)
            Else : newParms.ArrearsDateTo = tempDate.ToString("MMddyy")
            End If

            ' Starts at -1 so the first non-empty code lands in Item(0). Empty fields are skipped,
            ' so codes are packed with no gaps. Slot order follows GroupBox1.Controls, not the
            ' number in the field name.
            Dim ParmNo As Integer = -1
            For Each ctl As Control In GroupBox1.Controls
                If ctl.Name.Contains("qtbPayHist") Then
                    If ctl.Text.ToString.Length > 0 Then
                        Try
                            ParmNo += 1
                            Dim PayHist As String = ctl.Text.ToString
                            ' A leading "PA" is dropped in any case, e.g. "pa12" or "PA12" becomes
                            ' "12".
                            If Strings.Left(PayHist, 2).ToUpper = "PA" Then
                                PayHist = Mid(PayHist, 3)
                            End If
                            newParms(ParmNo) = PayHist
                        Catch
                            ' A failed assignment does not use up a slot.
                            ParmNo -= 1
                        End Try
                    End If
                End If
            Next

            ' Only reached when every check above passed.
            EntryPoint._LoadSTRSorPERS.FileParms = newParms
        Catch ex As Exception
            DisplayStatus(ex.Message)
            MsgBox(ex.Message)
            Exit Sub
        End Try

        DisplayStatus("Submitting Job ...")
        ' Lets the status text paint before SubmitJob runs.
        Application.DoEvents()

        __LastLinkNodeText = Description()

        EntryPoint._LoadSTRSorPERS.SubmitJob(_MySocketProxy)

        ' set state of recent jobs in this menu item
        SetJobHistoryMenuState(tsmRecentJobs)

        If EntryPoint._LoadSTRSorPERS.FilesOK = False Then
            DisplayStatus("No files or one or more files were not found.")
            MsgBox("No files or one or more files were not found." + ControlChars.CrLf + ControlChars.CrLf + _
                    "Please check your file names and try again.", vbOKOnly + vbExclamation, "Submit Job")
            Exit Sub
        End If

        ' Make sure the job submit log was written OK 
        If EntryPoint._LoadSTRSorPERS.LoggingOK = False Then
            DisplayStatus("Submit suceeded, but there was an error logging the job")
            MessageBox.Show("Submit suceeded, but there was an error logging the job" & vbCrLf & EntryPoint._LoadSTRSorPERS.LoggingErrorInfo, "Submit Job",
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' The form stays open after a missing-file or logging error, so the user can correct and
        ' resubmit.
        Me.Close()      'Close the form upon submit.

    End Sub


    ''' <summary>
    ''' This routine is called when the current record has been updated.
    ''' </summary>
    ''' <param name="UpdateStatus"></param>
    ''' <param name="msg"></param>
    ''' <remarks></remarks>
    Private Sub FinishedUpdating(ByVal UpdateStatus As String, ByVal msg As String)
        ' remove notification handler for record updated async event
        RemoveHandler _RetMaster.NotifyRecordUpdated, AddressOf FinishedUpdating

        ' either show what happened, or send this form home.
        If UpdateStatus <> "03" Then
            DisplayStatus(msg)
        Else            ' all systems go for launch; set appropriate flags and then close the form
            ' since we succeeded, the form is no longer dirty
            _IsDirty = False

            ' flag that the form has been successfully saved
            _IsSaved = True

            ' show that we succeeded
            DisplayStatus("Record was successfully updated.")

            ' "_CloseCaller" is Nothing if the form wasn't closed due to a button click or menu event
            CloseForm(Nothing)
        End If

    End Sub


    ' closes this form;
    '  the 'caller' parameter provides us with a way to determine who called this form's close routine (i.e., a toolbar button, main menu item, shortcut menu item, etc...)
    Public Sub CloseForm(ByVal caller As Object)
        ' note who called the form closing
        _CloseCaller = caller

        ' now actually close this form
        Me.Close()
    End Sub


    ' use this sub to reset this form's dirty flag; please note that using this sub does NOT change the status of anything on the form; it simply resets the flag back to "False"
    Public Sub ResetDirtyFlag()


        _IsDirty = False
    End Sub


    ' displays retrieved record
    Public Sub DisplayData()

    End Sub


    ' holds this form's dirty flag

    ' returns whether this form is dirty or not
    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property

#End Region


    ' form handler flags

    ' stores whether this form record is saved or not

    ' holds the type of category (i.e. PERS, STRS, etc...)

    ' holds the record (i.e. M_TRANS_CONTROL record)

    ' holds the retirement record (i.e., PERS, STRS, etc...)

    ' holds the M_Trans_Ctl record for this form

    ' whether the dates on screen are kept when the record is retrieved


    ' for period checks
    ' ----------------
    ' used for getting records


    Private Sub GetData(Optional ByVal keepdates As Boolean = False)
        _keepdates = keepdates
        Dim SearchParms As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms
        lblStatus.Text = "Determining Reporting Period Status"
        SearchParms.RetirementSystem = MTransCtl.eRetirementSystem.STRS
        ' The month comes from the first two characters of the month ID, and the year from the
        ' first four of the year box.
        SearchParms.Month = Strings.Left(qcboMonthID.Text, 2)

        SearchParms.Year = Strings.Left(qtxtYear.Text, 4)
        _MTransCtl.SearchParms = SearchParms
        ' Paired with the RemoveHandler in TransCtlDataRcvd. Each call adds one handler.
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        _MTransCtl.GetRecords(EntryPoint._MySocketProxy)
        _keepdates = False
    End Sub

    Private Function IsTransCtlNew() As Boolean
        If _TransCtlRec.MtcStatus Is Nothing OrElse _TransCtlRec.MtcStatus = " " OrElse _TransCtlRec.MtcStatus = "N" Then
            Return True
        Else : Return False
        End If
    End Function

    Private Sub TransCtlDataRcvd()
        ' Removed first so each GetRecords call is handled only once.
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        Try
            _TransCtlRec = _MTransCtl.Requested_MTransCtl
            lblStatus.Text = "Reporting Period Status:"
            Select Case _TransCtlRec.MtcStatus
                Case "C"   'Closed Status (closed, closed, closed)
                    lblStatus.Text = "Reporting Period Status: Closed"

                Case "O"   'Open Status (open, open, open)
                    lblStatus.Text = "Reporting Period Status: Open"

                Case "R" 'Reopened Status (REopen, REopen, REopen)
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

        ' A retrieval is not a user edit, so the form starts clean.
        _IsDirty = False

        FormHolding(False)

        QSSNetBase.QSSGlobal.CloseProgress()
    End Sub

    Private Sub FormHolding(ByVal onhold As Boolean)
        Dim cpCtrl As Control
        For Each cpCtrl In Me.Controls()
            ' Only the form's top-level controls are toggled. Child controls follow their parent's
            ' Enabled state.
            If cpCtrl.Enabled = onhold Then
                Try
                    cpCtrl.Enabled = Not onhold
                Catch
                End Try
            End If
        Next
        ' On release, the submit button and menu are re-applied from Mode.
        If Not onhold Then SetFormMode()
    End Sub

    Private Sub SetFormMode()
        ' Turn enabled property of the submit button & menu off / on according to the form mode
        Select Case Mode
            ' Modes other than these two leave the submit controls as they are.
            Case QSSEnumerations.DATA_FORM_MODE.NO_MODE
                tsbSubmit.Enabled = False
                tsmSubmit.Enabled = False

            Case QSSEnumerations.DATA_FORM_MODE.NEW_MODE
                tsbSubmit.Enabled = True
                tsmSubmit.Enabled = True

        End Select
    End Sub

#Region "Control Events"

    Private Sub qtxtYear_Leave(sender As Object, e As System.EventArgs) Handles qtxtYear.Leave
        If IsNumeric(qtxtYear.Text) Then
            ' A short numeric year is expanded before retrieval. Non-numeric text leaves without
            ' retrieving.
            If qtxtYear.Text.Trim.Length < 4 Then qtxtYear.Text = getFullYear(qtxtYear.Text)
            GetData()
        End If
    End Sub


    Private Sub qcboMonth_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcboMonth.SelectionChangeCommitted
        Try
            ' Keeps the previous month-ID position across the reload. No selection (-1) becomes 0,
            ' and for month indexes below 13 a position above 6 falls back to 0.
            Dim startidx As Integer = qcboMonthID.SelectedIndex
            If startidx < 0 Then startidx = 0
            LoadSTRSMonthIDCombo(qcboMonthID, qcboMonth.SelectedIndex)

            If qcboMonth.SelectedIndex < 13 Then
                If startidx > 6 Then startidx = 0
            End If

            qcboMonthID.SelectedIndex = startidx
            ' Called directly because setting SelectedIndex does not raise
            ' SelectionChangeCommitted.
            qcboMonthID_SelectionChangeCommitted(Nothing, New EventArgs)

        Catch Ex As Exception

        End Try
    End Sub

    Private Sub PayHist_KeyPress(sender As Object, e As KeyPressEventArgs) Handles qtbPayHist03.KeyPress, qtbPayHist02.KeyPress, qtbPayHist01.KeyPress, qtbPayHist25.KeyPress, qtbPayHist24.KeyPress, qtbPayHist23.KeyPress, qtbPayHist22.KeyPress, qtbPayHist21.KeyPress, qtbPayHist20.KeyPress, qtbPayHist19.KeyPress, qtbPayHist18.KeyPress, qtbPayHist17.KeyPress, qtbPayHist16.KeyPress, qtbPayHist15.KeyPress, qtbPayHist14.KeyPress, qtbPayHist13.KeyPress, qtbPayHist12.KeyPress, qtbPayHist11.KeyPress, qtbPayHist10.KeyPress, qtbPayHist09.KeyPress, qtbPayHist08.KeyPress, qtbPayHist07.KeyPress, qtbPayHist06.KeyPress, qtbPayHist05.KeyPress, qtbPayHist04.KeyPress
        ' Lowercase letters become uppercase (subtracting 32, e.g. 97 "a" to 65 "A"). Anything
        ' other than A-Z, 0-9 or backspace (8) is swallowed.
        If e.KeyChar >= "a" And e.KeyChar <= "z" Then
            e.KeyChar = Chr(Asc(e.KeyChar) - 32)
        ElseIf (e.KeyChar < "A" Or e.KeyChar > "Z") And (e.KeyChar < "0" Or e.KeyChar > "9") And Asc(e.KeyChar) <> 8 Then
            e.Handled = True
        End If
    End Sub

    Private Sub PayHist_GotFocus(sender As Object, e As EventArgs) Handles qtbPayHist03.GotFocus, qtbPayHist02.GotFocus, qtbPayHist01.GotFocus, qtbPayHist25.GotFocus, qtbPayHist24.GotFocus, qtbPayHist23.GotFocus, qtbPayHist22.GotFocus, qtbPayHist21.GotFocus, qtbPayHist20.GotFocus, qtbPayHist19.GotFocus, qtbPayHist18.GotFocus, qtbPayHist17.GotFocus, qtbPayHist16.GotFocus, qtbPayHist15.GotFocus, qtbPayHist14.GotFocus, qtbPayHist13.GotFocus, qtbPayHist12.GotFocus, qtbPayHist11.GotFocus, qtbPayHist10.GotFocus, qtbPayHist09.GotFocus, qtbPayHist08.GotFocus, qtbPayHist07.GotFocus, qtbPayHist06.GotFocus, qtbPayHist05.GotFocus, qtbPayHist04.GotFocus
        Try
            Dim qtb As TextBox = CType(sender, QSSTextBox)
            qtb.SelectionStart = 0
            qtb.SelectionLength = qtbPayHist13.ToString.Length
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Manage Period Status"

    Private Sub CheckSubmitEnable()
        tsbSubmit.Enabled = False
        tsmSubmit.Enabled = False
        ' The flags come from the period checks in CheckPeriodResponse, not from the record
        ' TransCtlDataRcvd stores.
        If _IsOpenPeriod Or _IsNewPeriod Then
            tsbSubmit.Enabled = True
            tsmSubmit.Enabled = True
        End If

    End Sub

    Private Sub SetPrevPeriod()             'Sets the default reporting period to start checking from.
        Dim TestMonth As Integer
        Dim TestYear As Integer

        ' Worked example: in October, 10 - 1 = 9, which becomes month 3 of next year. In March, 2
        ' becomes 8 of this year. In January, 0 becomes 6 of this year. The result is always 1 to
        ' 12.
        TestMonth = Now.Month - 1             'First make sure Month is minus(-) from the current month.
        TestYear = Now.Year
        Select Case TestMonth
            Case 0
                TestMonth = 6               'This code handles strictly January.
            Case 1 To 6
                TestMonth = TestMonth + 6   'February thru July add 6 to the month and do NOT change the year.
            Case 7 To 12
                TestMonth = TestMonth - 6   'August thru December SUBTRACT 6 from the month.
                TestYear = TestYear + 1         'Add 1 to the Year
        End Select
        _PrevMonth = TestMonth
        _PrevYear = TestYear
    End Sub

    Private Sub CheckPeriods()              'Checks only ONE period at a time.
        Dim TestMonth As Integer                    'Start with the default month.
        Dim TestYear As Integer                     'Then check to see if it exists and is open, or exists but is closed, or NEVER existed.
        Dim CurrentPeriod() As Integer      'Workout the PRIOR month/year if ever needed.
        ' This must run after SetPrevPeriod, because it seeds the first period checked. At most
        ' three periods are checked, each one month earlier than the last.
        TestMonth = _PrevMonth              'Default month / year set above in previous routine.
        TestYear = _PrevYear

        _PeriodChecks = 0                           'Counts the periods checked below.
        CheckPeriod(TestMonth, TestYear)        'Start checking period

        While _DoingPerCheck                        'Wait here while the previous period is being checked.
            Application.DoEvents()
        End While

        If _IsOpenPeriod = False And _IsNewPeriod = False Then      'If my previous month is closed, then get the month before that and check that period.
            CurrentPeriod = GetPriorPeriod(TestMonth, TestYear)     'Subroutine below which handles January which has no December to go back to.
            TestMonth = CurrentPeriod(0)            'Working on MONTH
            TestYear = CurrentPeriod(1)             'Working on YEAR
            CheckPeriod(TestMonth, TestYear)        'Start checking period

            While _DoingPerCheck                        'Wait here while the prior period is being checked.
                Application.DoEvents()
            End While

            If _IsOpenPeriod = False And _IsNewPeriod = False Then      'If BOTH previous ones were closed, then check the month before that.
                CurrentPeriod = GetPriorPeriod(TestMonth, TestYear)
                TestMonth = CurrentPeriod(0)                    'Working on MONTH
                TestYear = CurrentPeriod(1)                     'Working on YEAR
                CheckPeriod(TestMonth, TestYear)        'Start checking period
            End If

        End If

    End Sub

    Private Function GetPriorPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer) As Integer()         'This functions calculates the PRIOR period.
        Dim CurrentPeriod(1) As Integer

        If PerMonth <> 1 Then       'This is normally the CASE.
            PerMonth -= 1
        Else                        'This will fire only if MONTH = January.  So it takes Jan to Dec of Prior year.
            PerMonth = 12
            PerYear -= 1
        End If
        CurrentPeriod(0) = PerMonth
        CurrentPeriod(1) = PerYear
        Return CurrentPeriod        'Return Array.  First month, then year.  Count with zero (0), so month is 0 and year is 1.

    End Function

    Private Sub CheckPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer)
        _DoingPerCheck = True
        _CheckMonth = PerMonth
        _CheckYear = PerYear
        Dim SearchParms As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms
        ' ' set up the search parameters
        SearchParms.RetirementSystem = MTransCtl.eRetirementSystem.STRS
        SearchParms.Month = ZeroPad(PerMonth, 2)
        SearchParms.Year = PerYear
        _MTransCtl.SearchParms = SearchParms
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse    ' set up notification handler
        _MTransCtl.GetRecords(EntryPoint._MySocketProxy)
    End Sub

    Private Sub CheckPeriodResponse()
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse     ' remove notification handler

        Try
            Dim PerTransCtl As QSSSystem.Databases.RETSYS.M_TRANS_CTL = _MTransCtl.Requested_MTransCtl

            Select Case PerTransCtl.MtcStatus
                Case "C"                                'Monthly Transaction Control status: "C"( closed, closed, closed)
                    _IsExistingPeriod = True
                    _IsOpenPeriod = False
                    _IsNewPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Closed"

                Case "O"                               'Monthly Transaction Control status: "O"( Open, Open, Open)
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _IsNewPeriod = False
                    _PrevYear = getFullYear(PerTransCtl.MtcRepYear)
                    _PrevMonth = PerTransCtl.MtcRepMonth
                    _PeriodStatusMsg = "Reporting Period Status: Open"

                Case "R"                                'Monthly Transaction Control status: "R"( REopen, REopen, REopen)
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _IsNewPeriod = False
                    _PrevYear = getFullYear(PerTransCtl.MtcRepYear)
                    _PrevMonth = PerTransCtl.MtcRepMonth
                    _PeriodStatusMsg = "Reporting Period Status: Reopened"

                Case "N", " ", Nothing                 'Monthly Transaction Control status: "N"? ( New Record, New Record, New Record)
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _IsNewPeriod = True
                    ' A new period takes the month and year that were checked. An open or reopened
                    ' one takes the month and year stored on the record. A closed one leaves
                    ' _PrevMonth/_PrevYear unchanged, so if all three are closed the default from
                    ' SetPrevPeriod stays.
                    _PrevMonth = _CheckMonth
                    _PrevYear = _CheckYear
                    _PeriodStatusMsg = "Reporting Period Status: New"

                Case Else
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _IsNewPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Unknown"

            End Select

        Catch Ex As Exception               'This will fire if  MM/YY has never been entered (New period).
            _IsExistingPeriod = False
            _IsOpenPeriod = False
            _IsNewPeriod = True
            _PrevMonth = _CheckMonth
            _PrevYear = _CheckYear
            _PeriodStatusMsg = "Reporting Period Status: New"
        End Try

        ' Counted on every outcome, because the wait loop in DataForm_Load stops at 3.
        ' _DoingPerCheck is cleared last, so the waiting loops see the flags already set.
        _PeriodChecks += 1
        _DoingPerCheck = False
    End Sub

#End Region

End Class
