' A form for choosing a reporting period (month, month ID and year), looking up that period's
' status record, and launching a server job. Load disables the controls and checks up to three
' periods going backward. It pumps messages until those lookups report back, so the month and year
' default to an open period if one is found. A change of month ID or year starts a new lookup, and
' its callback stores the record that gates Submit. SubmitData validates the entries, builds a
' fixed-layout request through Send and GetReportData, and then waits on the shared _IsSearching
' and _IsProcessing flags. ProcessReport and HandleTimeout clear those flags, and ProcessReport
' also gathers the returned job script into holdJobScript.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports System.Text
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Utilities
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass

Friend Class frmRCA340

    Private WithEvents _MTransCtl As New MTransCtl
    Private WithEvents _RetMaster As New RetMaster
    Private _MyMode As DATA_FORM_MODE
    Private _MyID As String

    Private _Header As String
    Private _IsDirty As Boolean
    Private m_Middle As Single = 0.0
    Private m_Delta As Single = 0.1 '0.1 pixels per timer tick!
    ''' <summary>
    ''' Shared by every instance of this form. SubmitData waits while it is set, and ProcessReport
    ''' or HandleTimeout clears it.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Also shared. It stays set after a successful launch response until the job script finishes
    ''' arriving, or until an error or timeout branch clears it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    Private _HatchColor As Color
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _CallingNode As TreeNode
    Private _IsSaved As Boolean
    Private _TypeDisp As String
    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    Private _qcboMonth_KeyIsDown As Boolean
    ''' <summary>
    ''' Set by CheckPeriod and cleared by CheckPeriodResponse. CheckPeriods polls it to wait for
    ''' each answer.
    ''' </summary>
    Private _DoingPerCheck As Boolean = False
    ''' <summary>
    ''' Counts period-check responses. Load stops waiting once this reaches 3 or an open period has
    ''' been found.
    ''' </summary>
    Private _PeriodChecks As Integer = 0
    Private _IsExistingPeriod As Boolean = False
    Private _IsOpenPeriod As Boolean = False
    Private _PeriodStatusMsg As String = ""
    ''' <summary>
    ''' Starts as the previous calendar month. CheckPeriodResponse replaces it with any open or
    ''' reopened period it finds, and Load uses the result as the default selection.
    ''' </summary>
    Private _PrevMonth As Integer
    Private _PrevYear As Integer
    Private intJobScriptEntries As Integer
    ''' <summary>
    ''' Receives the job script, one display line per slot, from ProcessReport. The View Job menu
    ''' joins it for display.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' The most recent record received by TransCtlDataRcvd. Only its MtcStatus decides whether
    ''' Submit is enabled.
    ''' </summary>
    Private _TransCtlRec As M_TRANS_CTL
    ''' <summary>
    ''' Year plus month ID of _TransCtlRec, for example "2024" &amp; "06" gives "202406". SubmitData
    ''' compares it with the current entries so that a status from another period is never used.
    ''' </summary>
    Private _TransCtlKey As String = ""
    ''' <summary>
    ''' Key of the lookup in flight. It becomes _TransCtlKey only when the response arrives.
    ''' </summary>
    Private _PendingTransCtlKey As String = ""
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Fallback text that Description returns when no link node has been assigned.
    ''' </summary>
    Private _DEFAULTDESC As String = "PERS Create my|CalPERS XML from PERS Data File (CARTXX)"
    Private _ReportMessage As String
    Private _StatusMessage As String
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Passes True with an empty description, the counterpart of the call in Load that passes the
    ''' form's description and False.
    ''' </summary>
    Private Sub frmRCA340_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub
    ''' <summary>
    ''' Stops every timer so that no tick runs against a form that is closing.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        tmrCloseProgress.Enabled = False
        _CloseCancelled = False
        tmrStatus.Enabled = False
        tmrRotate.Enabled = False
    End Sub
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Must run first, because it creates _SSManager and tspProgress, which DisplayStatus and
        ' the progress routines use.
        Call SetUpStatusStrips()

        tmrStatus.Enabled = True
        tmrRotate.Enabled = True

        SetupMenuIcons()

        ' Disables the controls and timers while the period checks run, and the user cannot change
        ' entries until FormHolding(False) below.
        FormHolding(True)
        SetPrevPeriod()
        CheckPeriods()

        ' CheckPeriods waits only for its first two lookups, so this loop also covers the third.
        ' It ends early once any checked period is open or reopened.
        Do Until (_PeriodChecks = 3) Or _IsOpenPeriod
            Application.DoEvents()
        Loop

        ' Keeps the first four characters of the description.
        _TypeDisp = Strings.Left(Description(), 4)

        qcboMonth.Items.Clear()
        LoadPERSMonthCombo2(qcboMonth)

        Text = "PERS Create my|CalPERS XML from PERS Data File"
        lblScreenTitle.Text = "PERS Create my|CalPERS XML from PERS Data File"

        ' Month 3 selects index 2. Setting the index raises qcboMonth_SelectedIndexChanged, which
        ' reloads qcboMonthID. A month-ID change starts a lookup only if the year box already
        ' holds a number.
        qcboMonth.SelectedIndex = _PrevMonth - 1
        qtxtYear.Text = _PrevYear
        SetJobHistoryMenuState(tsmRecentJobs)
        WindowMenu_Add(Me, Description(), False)
        ' Re-enabling also runs CheckSubmitEnable, so Submit stays off until a loaded record has
        ' status "C".
        FormHolding(False)

        ' Setting the index raises qcboReportType_SelectedIndexChanged, which sets whether the XML
        ' options group is enabled.
        qcboReportType.SelectedIndex = 0
        qcboSSNMask.SelectedIndex = 0
    End Sub
    Private Sub frmRCA340_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Any failure while setting the caption is swallowed so that painting is not interrupted.
        Try : SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS") : Catch ex As Exception : End Try
    End Sub
    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Me.Activate()
    End Sub
    ''' <summary>
    ''' Goes through CloseForm so that the menu item is recorded in _CloseCaller, unlike the toolbar
    ''' button below, which closes directly.
    ''' </summary>
    Private Sub tsmClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click
        CloseForm(sender)
    End Sub
    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub
    Private Sub tsbSubmit_Click(sender As Object, e As EventArgs) Handles tsmSubmit.Click, tsbSubmit.Click
        SubmitData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(sender As Object, e As EventArgs) Handles tsmPrintForm.Click, tsbPrintForm.Click
        PrintForm()
    End Sub
    ''' <summary>
    ''' Shared by several toolbar and menu items. It brings the form forward on hover only when the
    ''' user setting asks for it.
    ''' </summary>
    Private Sub tsbPrintForm_MouseEnter(sender As Object, e As EventArgs) Handles tsbClose.MouseEnter, tsbPrintForm.MouseEnter, tsmOptions.MouseEnter, tsbSubmit.MouseEnter, FileToolStripMenuItem.MouseEnter
        If SettingsActivateWindowOnMouseHover Then
            Me.Activate()
        End If

    End Sub
    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)

        Call _SSManager.SetUpStatusStrips(True, True, True, True, False, True, True, True, True, TELTANORStatusStripMode.qStandard, DATA_FORM_MODE.NONE)

        ' The status-strip progress panel starts hidden in marquee style. StartProgress shows it,
        ' and CloseProgress or the close timer hides it.
        tspProgress = _SSManager.ProgressbarPanel
        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .MarqueeAnimationSpeed = 50
            .Style = ProgressBarStyle.Marquee
            .Value = 0
        End With

    End Sub
    Private Sub SetupMenuIcons()

        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        SetupMenuAndButton(Me.tsmSubmit, Me.tsbSubmit, "icoEXECUTE24", Nothing)
        SetupMenuAndButton(Me.tsmPrintForm, Me.tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(Me.tsmClose, Me.tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(Me.tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(Me.tsmViewJob, Nothing, "icoVIEWJOB24", Nothing)
        SetupMenuAndButton(Me.tsmStopSearching, tsbStopSearching, "icoALARM24", Nothing)
    End Sub
    ''' <summary>
    ''' Returns the trimmed link-node description, or _DEFAULTDESC when no node is set.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then : Return _DEFAULTDESC : Else : Return Trim(_MyLinkNode.Description) : End If
    End Function

    Public Sub ValidateData(ByVal data As Object)


    End Sub

    ''' <summary>
    ''' Builds the request and returns it through msgSend: header, 8 spaces, a 2-character district
    ''' number, a 4-character site, a 2-character year, the logon block, a 4-character body length
    ''' and the body. PadLeft only widens, so UserDiNo "5" becomes "05", but a longer value is kept
    ''' whole and pushes every later field to the right.
    ''' </summary>
    Public Sub Send(ByRef msgSend As String)
        Dim diNo As String = UserDiNo.PadLeft(2, "0")
        Dim year As String = UserYear.PadLeft(2, "0")
        Dim user As String = UserSite.PadLeft(4, "0")
        Dim strHead As String = "RCA340ST.!PJSCH.!PACT         "
        Dim strLogon As String = "USERNAMEPASSWORDACCOUNT1PP"

        Dim strReportData As String
        Dim strMessage As String
        Dim lenBody As String

        strReportData = GetReportData()

        ' The body length is written as a 4-character field with '0' fill. For a 38-character body
        ' the field is built from "38".
        lenBody = GetFixedLengthString(strReportData.Length, 4, "0"c, False)
        strMessage = strHead & Space(8) & diNo & user & year & strLogon & lenBody & strReportData

        msgSend = strMessage
        __LastStreamFile = strHead

    End Sub

    ''' <summary>
    ''' Concatenates the fields with no separators: report type (index + 1, so index 2 gives "3"),
    ''' the last two digits of the year, the first two characters of the month ID, Y/N for filter,
    ''' Y/N for test, a title fixed at 30 characters, and then the SSN mask text.
    ''' </summary>
    Private Function GetReportData() As String
        Dim body As New StringBuilder(2000)

        body.Append((qcboReportType.SelectedIndex + 1).ToString)
        ' Substring(2, 2) needs at least four characters. SubmitData checks for a 4-character year
        ' before Send runs, so "2024" gives "24".
        body.Append(getFullYear(qtxtYear.Text).Substring(2, 2))
        body.Append(qcboMonthID.Text.Substring(0, 2))
        body.Append(IIf(qchkFilter.Checked, "Y", "N").ToString)
        body.Append(IIf(qchkTest.Checked, "Y", "N").ToString)
        body.Append(GetFixedLengthString(qtxtReportTitle.Text.Trim, 30, " "c, True))
        body.Append(qcboSSNMask.Text)

        Return body.ToString
    End Function

    ''' <summary>
    ''' Validates the entries, confirms that the loaded period record matches them and is closed,
    ''' sends the job request, and then blocks with DoEvents until the response handlers clear the
    ''' shared flags.
    ''' </summary>
    Public Sub SubmitData(ByVal data As Object)
        Dim strTaskType As String
        Dim strTask As String
        Dim strParms As String
        Dim strMsg As String
        Dim Elapsed As TimeSpan
        Dim nStart As Date

        Try


            DisplayStatus("Validating entries ...")
            Dim year = getFullYear(qtxtYear.Text)

            If Not IsNumeric(year) Then
                strMsg = "Please enter a reporting year"
                DisplayStatus(strMsg)
                MsgBox(strMsg)
                Exit Sub

            End If
            ' Length is checked on the value returned by getFullYear, not on the raw text box.
            If year.Length <> 4 Then
                strMsg = "Please enter a 1, 2, or 4 digit reporting year"
                DisplayStatus(strMsg)
                MsgBox(strMsg)
                Exit Sub

            End If
            ' When the loaded record belongs to another year or month ID, a fresh lookup is
            ' started and the submit is abandoned. The lookup answers asynchronously, so the user
            ' has to submit again once the status is shown.
            If _TransCtlKey <> year & Strings.Left(qcboMonthID.Text, 2) Then
                GetMTRANSData()
                strMsg = "Reporting Period status is being checked. Please submit again when it is shown."
                DisplayStatus(strMsg)
                MsgBox(strMsg)
                Exit Sub

            End If
            ' Submitting is allowed only for a Closed period, the same rule CheckSubmitEnable uses
            ' for the button.
            If Me._TransCtlRec.MtcStatus <> "C" Then
                strMsg = "Unable to continue because this Reporting Period is not Closed."
                DisplayStatus(strMsg)
                MsgBox(strMsg)
                Exit Sub

            End If

        Catch ex As Exception
            DisplayStatus(ex.Message)
            MsgBox(ex.Message)
            Exit Sub
        End Try

        __LastLinkNodeText = Description()
        strTaskType = "03"
        strTask = "01"
        strParms = ""

        ' Send fills strParms, which then becomes the parameter string of the server command.
        Call Send(strParms)

        DisplayStatus("Submitting job ...")
        With _SCBJobMenu
            ._MyLocalName = "_SCBJobMenu"
            ._MyConsumerFormName = Me.Name
            .Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
            .ResetRecords()
            _IsSearching = True
            _ReportMessage = ""
            ' Clears the job script from any earlier run before new lines arrive.
            ReDim holdJobScript(0)
            _StatusMessage = ""
            __LastJobTime = Now
            __LastLinkNodeText = Description()

            ' Removing before adding keeps each handler attached exactly once, even if an earlier
            ' run left it in place.
            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
            AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
            AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        End With


        DisplayStatus("Sending Request ...")

        Call _SocketProxyJobMenu.SendCommand(New ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, strTaskType, strTask, "00", "Y", strParms))

        nStart = Now
        Elapsed = Now - nStart

        ' First wait, for any response or timeout. After 120 seconds HandleTimeout clears both
        ' flags, which ends this loop and skips the one after it.
        Do While _IsSearching

            Application.DoEvents()
            Elapsed = Now - nStart
            If Elapsed.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayStatus("Request timed out after 2 minutes.  Request cancelled.")

            End If
        Loop

        ' Second wait, while ProcessReport is still receiving. After a successful launch this
        ' lasts until the end-of-script message arrives.
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        ' A message box appears only if ProcessReport stored a message. Text that starts with
        ' "Error" gets the critical icon.
        If _ReportMessage <> "" Then
            DisplayStatus(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            Else
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If

        CheckJobComplete()
        SetJobHistoryMenuState(tsmRecentJobs)
        ' The handlers are removed again for the paths where ProcessReport left them attached.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    ''' <summary>
    ''' Handles each server notification for the job request by branching on the command, option and
    ''' status codes in MH. It records the launch result in _StatusMessage and _ReportMessage and
    ''' appends job-script chunks to holdJobScript. It clears _IsProcessing only on the error,
    ''' end-of-script and unrecognised-status branches.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        'PAD formats for various job notifications
        Dim pad As String
        Dim padLen As Integer
        Dim numScriptLines As Double
        Dim x As Double
        Dim s As String
        Dim strMessage As String
        Dim trimmess As String
        'Message Header members
        '   MH.strCmd 0 of LENGTH 2, 
        '   MH.strOption 2 of LENGTH 2, 
        '   MH.strStatus 4 of LENGTH 2, 
        '   MH.strResp 6 of LENGTH 1, 
        '   MH.strInfoLen 7 of LENGTH 4, 
        '   MH.strInfo 11

        _IsProcessing = True
        ' _IsProcessing is raised before _IsSearching is cleared, so SubmitData never sees both
        ' flags down and moves straight into its second wait.
        _IsSearching = False

        Select Case MH.strCmd
            Case "01"   'submit Request
                Select Case MH.strOption
                    Case "01"   'process request response
                        Select Case MH.strStatus
                            ' Statuses 00 and 01 change nothing, so the handlers stay attached and
                            ' the waits continue.
                            Case "00", "01"
                                Exit Select
                            Case "02", "03"
                                ' The code joins command, option and status, so a status of 02
                                ' gives "010102".
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select
                End Select

            Case "03"   'task defined for MPE
                Select Case MH.strOption
                    Case "00"   'submit request

                        ' A non-blank start of strInfo means a job number came back. The number is
                        ' the first 10 characters, trimmed.
                        If Not BlankStringValue(Strings.Left(strInfo, 4)) Then

                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        Else
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        End If
                        booServerResponse = True
                        Exit Sub

                    Case "01"
                        Select Case MH.strStatus
                            Case "01"  'start config file write
                                ' A new script is starting, so the array and the running count are
                                ' reset.
                                ReDim holdJobScript(0)
                                intJobScriptEntries = 0
                                Exit Sub
                            Case "02"   'config file write
                                'need the server data type
                                If CType(sender, TELTANORSocketProxy).ServerDataType = "MPE" Then
                                    padLen = 72
                                Else
                                    padLen = 128
                                End If
                                'can't share or resize after setting lower boundry in VB
                                numScriptLines = strInfo.Length \ padLen
                                If strInfo.Length Mod padLen <> 0 Then
                                    numScriptLines += 1
                                End If

                                ' The upper bound becomes entries + lines, which leaves one spare
                                ' slot after the last filled one. Join treats that unset slot as
                                ' empty.
                                ReDim Preserve holdJobScript(CInt(numScriptLines) + intJobScriptEntries)
                                For x = 1 To numScriptLines
                                    ' Line x starts at 1 + (x - 1) * padLen. With padLen 72 the
                                    ' third line starts at 145, and Mid returns only the 56
                                    ' characters that remain.
                                    trimmess = getJobScriptLine(Mid(strInfo, 1 + (CInt(x) - 1) * padLen, padLen))
                                    holdJobScript(CInt(x - 1) + intJobScriptEntries) = trimmess
                                Next
                                intJobScriptEntries += CInt(numScriptLines)
                                Exit Sub

                            Case "03"  'end config file write

                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                            Case Else

                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub

                        End Select
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Turns one fixed-width script chunk into display text. The pieces are later joined with no
    ''' separator, so each one carries its own line break.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim myLine As String = ""

        ' The slice is compared after trimming. Only a slice that is "PACT" gets the " !"
        ' prefix and no line break.
        If s1.Trim = "PACT" Then
            myLine &= " !" & s1.Trim

        Else
            ' A chunk "  RUN X  " becomes " RUN X" followed by a newline.
            myLine &= " " & s1.Trim & Environment.NewLine
        End If
        Return myLine
    End Function
    ''' <summary>
    ''' Runs on a server timeout or after SubmitData's 120-second limit. Each removal has its own
    ''' Try, so a failure on one still lets the other run. Clearing both flags then releases both
    ''' waits in SubmitData.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)

        Try
            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex As Exception
        End Try
        Try
            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _IsSearching = False
        _IsProcessing = False

    End Sub
    Public Sub CloseForm(ByVal caller As Object)

        _CloseCaller = caller
        Me.Close()

    End Sub
    ''' <summary>
    ''' Logging and the status-strip update sit in separate Try blocks, so a logging failure does
    ''' not stop the display. Before the status strips exist, the message is only logged.
    ''' </summary>
    Protected Friend Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception

        End Try
        Try
            If _SSManager Is Nothing Then : Exit Sub

            Else : _SSManager.setStatusMessage(message)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Starts an asynchronous lookup of the period record for the chosen month ID and year.
    ''' TransCtlDataRcvd receives the answer. CheckPeriod drives the same _MTransCtl and event
    ''' through its own handler.
    ''' </summary>
    Private Sub GetMTRANSData()
        StartProgress()

        Dim parms As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms
        With parms
            lblStatus.Text = "Determining Reporting Period Status"
            'set RP parameters
            .RetirementSystem = MTransCtl.eRetirementSystem.PERS
            ' The first two characters of the month ID text are used here and in SubmitData's key
            ' comparison, so the keys match.
            .Month = Strings.Left(qcboMonthID.Text, 2)
            .Year = getFullYear(qtxtYear.Text)
            _PendingTransCtlKey = .Year & .Month

            ' The edited parameters are written back to _MTransCtl before the lookup starts.
            _MTransCtl.SearchParms = parms

        End With

        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        _MTransCtl.GetRecords(_MySocketProxy)
    End Sub
    ''' <summary>
    ''' Starts a lookup for one month and year. CheckPeriodResponse records the answer and clears
    ''' _DoingPerCheck.
    ''' </summary>
    Private Sub CheckPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer)
        _DoingPerCheck = True
        'Get Reporting Period information if record exists

        Dim parms As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms
        With parms
            'set RP parameters
            .RetirementSystem = MTransCtl.eRetirementSystem.PERS
            ' Month 3 becomes "03". The year is sent as given.
            .Month = ZeroPad(CType(PerMonth, String), 2)
            .Year = CType(PerYear, String)
            _MTransCtl.SearchParms = parms

        End With

        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        _MTransCtl.GetRecords(_MySocketProxy)

        ' This runs before the answer arrives and reads _TransCtlRec, which this lookup never
        ' changes.
        CheckSubmitEnable()

    End Sub

    ''' <summary>
    ''' Removes its own handler first, so each CheckPeriod call is answered once.
    ''' </summary>
    Private Sub CheckPeriodResponse()
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf CheckPeriodResponse
        Try
            With _MTransCtl.Requested_MTransCtl
                Select Case .MtcStatus
                    Case "C"
                        _IsExistingPeriod = True
                        _IsOpenPeriod = False
                        _PeriodStatusMsg = "Reporting Period Status: Closed"
                    Case "O"
                        _IsExistingPeriod = True
                        _IsOpenPeriod = True
                        ' An open or reopened period becomes the default month and year that Load
                        ' selects.
                        _PrevYear = getFullYear(.MtcRepYear)
                        _PrevMonth = .MtcRepMonth
                        _PeriodStatusMsg = "Reporting Period Status: Open"
                    Case "R"
                        _IsExistingPeriod = True
                        _IsOpenPeriod = True
                        _PrevYear = getFullYear(.MtcRepYear)
                        _PrevMonth = .MtcRepMonth
                        _PeriodStatusMsg = "Reporting Period Status: Reopened"
                    Case "", " ", "N"
                        _IsExistingPeriod = False
                        _IsOpenPeriod = False
                        _PeriodStatusMsg = "Reporting Period Status: New"
                    Case Else
                        _IsExistingPeriod = False
                        _IsOpenPeriod = False
                        _PeriodStatusMsg = "Reporting Period Status: Unknown"
                End Select

            End With

        Catch ex As Exception
            _IsExistingPeriod = False
            _IsOpenPeriod = False
            _PeriodStatusMsg = "Reporting Period Status: New"
        End Try
        ' The count always advances and _DoingPerCheck is always cleared, even after an exception,
        ' so the waits in CheckPeriods and Load can end.
        _PeriodChecks += 1
        _DoingPerCheck = False
    End Sub
    ''' <summary>
    ''' Receives the answer to GetMTRANSData. It commits the record and its pending key, shows the
    ''' status, and releases the form.
    ''' </summary>
    Private Sub TransCtlDataRcvd()


        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd

        Try

            _TransCtlRec = _MTransCtl.Requested_MTransCtl
            ' The key is committed only here, together with the record, so the two always refer to
            ' the same period.
            _TransCtlKey = _PendingTransCtlKey

            lblStatus.Text = "Reporting Period Status:"

            Select Case _TransCtlRec.MtcStatus
                Case "C"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Closed"
                Case "O"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _PeriodStatusMsg = "Reporting Period Status: Open"
                Case "R"
                    _IsExistingPeriod = True
                    _IsOpenPeriod = True
                    _PeriodStatusMsg = "Reporting Period Status: Reopened"
                Case "", " ", "N"
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: New"
                Case Else
                    _IsExistingPeriod = False
                    _IsOpenPeriod = False
                    _PeriodStatusMsg = "Reporting Period Status: Unknown"
            End Select

            lblStatus.Text = _PeriodStatusMsg

        Catch ex As Exception
            ' On failure the label update is skipped, but the form is still released and the
            ' progress display closed below.
            Exit Try

        End Try


        FormHolding(False)
        CheckSubmitEnable()
        TELTANORGlobal.CloseProgress()
        CloseProgress(True)


    End Sub

    ''' <summary>
    ''' Toggles only the direct child controls, and only those still in the old state. When holding,
    ''' every enabled control is disabled. When releasing, every disabled one is enabled. The timers
    ''' are set the opposite way to onhold.
    ''' </summary>
    Private Sub FormHolding(ByVal onhold As Boolean)

        For Each ctl As Control In Me.Controls
            If ctl.Enabled = onhold Then 'state has changed
                Try
                    ctl.Enabled = Not onhold
                Catch ex As Exception
                End Try
            End If
        Next
        tmrStatus.Enabled = Not onhold
        tmrRotate.Enabled = Not onhold

        If Not onhold Then CheckSubmitEnable()

    End Sub


    Private Sub qtxtYear_Leave(sender As Object, e As EventArgs) Handles qtxtYear.Leave
        ' A year of four or more characters starts a lookup. A shorter one is expanded by
        ' getFullYear and checked again, so if "24" becomes "2024" the second pass starts the
        ' lookup. The loop stops when expansion leaves the text unchanged.
        Do While IsNumeric(qtxtYear.Text) AndAlso IsNumeric(qtxtYear.Text)
            If qtxtYear.Text.Trim.Length >= 4 Then
                Call GetMTRANSData()
                Exit Sub
            End If

            Dim fullYear As String = getFullYear(qtxtYear.Text)
            If fullYear = qtxtYear.Text Then Exit Sub
            qtxtYear.Text = fullYear
        Loop
    End Sub

    ''' <summary>
    ''' Keeps the current month-ID index (0 if none) across the reload. For qcboMonth indexes below
    ''' 13, an index above 6 falls back to 0. An index the reloaded list cannot take raises an
    ''' exception, which is ignored.
    ''' </summary>
    Private Sub qcboMonth_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles qcboMonth.SelectedIndexChanged
        Try
            Dim idx As Integer = qcboMonthID.SelectedIndex
            If idx < 0 Then
                idx = 0
            End If
            LoadPERSMonthIDCombo(qcboMonthID, qcboMonth.SelectedIndex)
            If qcboMonth.SelectedIndex < 13 Then
                If idx > 6 Then
                    idx = 0
                End If
            End If
            qcboMonthID.SelectedIndex = idx
        Catch ex As Exception
        End Try
    End Sub
    Private Sub qcboMonthID_SelectedIndexChanged(sender As Object, e As EventArgs) Handles qcboMonthID.SelectedIndexChanged

        ' A lookup starts only with a numeric year and a non-blank month ID.
        If IsNumeric(qtxtYear.Text) And qcboMonthID.Text.Trim.Length <> 0 Then
            GetMTRANSData()
        End If

    End Sub

    Private Sub StartProgress()


        ' The value is reset while the bar is in Blocks style, then the bar returns to Marquee
        ' animation.
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True
        ToggleCancelButton(True)


    End Sub

    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)

        ToggleCancelButton(False)
        ' Switching to Blocks makes the value visible. With Peg the bar fills to 100 and DoEvents
        ' lets it paint before it is hidden.
        tspProgress.Style = ProgressBarStyle.Blocks
        Application.DoEvents()
        If Peg Then tspProgress.Value = 100
        Application.DoEvents()
        tspProgress.Visible = False

    End Sub

    ''' <summary>
    ''' A one-shot timer: it hides the bar and then disables itself.
    ''' </summary>
    Private Sub tmrCloseProgress_Tick(sender As Object, e As EventArgs) Handles tmrCloseProgress.Tick
        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub
    ''' <summary>
    ''' Submit starts disabled and is turned on only when the loaded record has status "C".
    ''' </summary>
    Private Sub CheckSubmitEnable()
        tsbSubmit.Enabled = False
        tsmSubmit.Enabled = False

        Select Case _TransCtlRec.MtcStatus
            Case "C"
                tsbSubmit.Enabled = True
                tsmSubmit.Enabled = True
        End Select
    End Sub
    ''' <summary>
    ''' This is the calendar month before today. January 2024 gives month 12 of 2023, and March
    ''' gives month 2 of the same year.
    ''' </summary>
    Private Sub SetPrevPeriod()
        Dim PeriodMonth As Integer = Now.Month
        Dim PeriodYear As Integer = Now.Year

        If Now.Month <> 1 Then
            PeriodMonth = Now.Month - 1
        Else
            PeriodMonth = 12
            PeriodYear -= 1
        End If
        _PrevMonth = PeriodMonth
        _PrevYear = PeriodYear
    End Sub
    ''' <summary>
    ''' Checks the previous month and then up to two earlier months, stopping at the first open or
    ''' reopened one. From 2/2024 it tries 1/2024 and then 12/2023. It waits for the first two
    ''' answers only.
    ''' </summary>
    Private Sub CheckPeriods()
        Dim PerMonth As Integer = _PrevMonth
        Dim PerYear As Integer = _PrevYear
        Dim aryPer(1) As Integer

        _PeriodChecks = 0
        CheckPeriod(PerMonth, PerYear)
        Do While _DoingPerCheck
            Application.DoEvents()
        Loop
        If Not _IsOpenPeriod Then
            aryPer = GetPriorPeriod(PerMonth, PerYear)
            PerMonth = aryPer(0)
            PerYear = aryPer(1)
            CheckPeriod(PerMonth, PerYear)
            Do While _DoingPerCheck
                Application.DoEvents()
            Loop
            If Not _IsOpenPeriod Then
                aryPer = GetPriorPeriod(PerMonth, PerYear)
                PerMonth = aryPer(0)
                PerYear = aryPer(1)
                CheckPeriod(PerMonth, PerYear)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Returns {month, year} for the month before. (1, 2024) gives {12, 2023}, and (5, 2024) gives
    ''' {4, 2024}.
    ''' </summary>
    Private Function GetPriorPeriod(ByVal PerMonth As Integer, ByVal PerYear As Integer) As Integer()
        Dim aryPer(1) As Integer
        If PerMonth <> 1 Then
            PerMonth = PerMonth - 1
        Else
            PerMonth = 12
            PerYear = PerYear - 1
        End If

        aryPer(0) = PerMonth
        aryPer(1) = PerYear

        Return aryPer
    End Function

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmViewJob.Click
        Try


            With JobScriptForm
                ' The lines already contain their own breaks, so they are joined with no
                ' separator. Any error while showing the script is ignored.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With

        Catch ex As Exception
        End Try
    End Sub


    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click

        ' The grid is refreshed before the form is shown, so it lists current jobs.
        My.Forms.frmRecentJobs.UpdateGrid()
        My.Forms.frmRecentJobs.Show()

    End Sub

    Private Sub _MTransCtl_DisplayStatusMessage(msg As String) Handles _MTransCtl.DisplayStatusMessage
        DisplayStatus(msg)
    End Sub

    Private Sub tsbStopSearching_Click(sender As Object, e As EventArgs) Handles tsbStopSearching.Click, tsmStopSearching.Click
        ToggleCancelButton(False)
        ' Cancels the lookup that _MTransCtl currently has in flight.
        _MTransCtl.CancelGetRecords()
    End Sub
    Private Sub ToggleCancelButton(ByVal OnOff As Boolean)
        Return
    End Sub

    Private Sub qcboReportType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles qcboReportType.SelectedIndexChanged
        ' Only report types at index 0 and 2 use the XML options. Other types clear Filter and
        ' Test, so GetReportData sends "N" for both.
        Select Case qcboReportType.SelectedIndex
            Case 0, 2
                grpXML.Enabled = True
            Case Else
                grpXML.Enabled = False
                qchkFilter.Checked = False
                qchkTest.Checked = False
        End Select
    End Sub
End Class
