' Hosts a ucRCA810 control, checks its comment date range, and sends a job request over the shared
' job-menu socket. After sending, it blocks in DoEvents loops until the callbacks or a 120-second
' limit clear the shared _IsSearching and _IsProcessing flags. ProcessReport is attached to
' EntryPoint._SCBJobMenu only for the length of a Submit. It turns server replies into status
' text, a job number, or job-script rows in holdJobScript, which the View Job Script item joins
' for display. Save and Retrieve move 25 field values between the control and a per-user preset
' keyed by MyLinkNode.MasterFileID, passing through the shared dataRCA810 array.
Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy

Imports TELTANORSystem.TELTANORNetBase.TELTANORNetWinToolkits
Imports TELTANORSystem.TELTANORNetBase.RequiredFieldsHighlighter


Public Class frmRCA810
    ''' <summary>
    ''' Shared by every instance. Set to True when a request is sent and cleared by the first
    ''' callback or by a timeout, which ends Submit's first wait loop.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Shared. ProcessReport sets this on every callback and clears it only on a terminal reply or
    ''' on timeout; Submit's second wait loop spins until it is False.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    Friend RCA810 As New ucRCA810()
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORStatusStripManager     ' manager for the status strip controls
    Friend errorMsg As String
    ''' <summary>
    ''' Job-script rows collected across "03"/"01"/"02" replies. Submit resets it to two empty slots
    ''' on each run.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Next free index in holdJobScript, advanced by the chunk count of each script reply.
    ''' </summary>
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
    ''' <summary>
    ''' Last preset saved or retrieved. SaveRCA810 fills indexes 0 to 24 of its 101 slots.
    ''' </summary>
    Private Shared dataRCA810(100) As String
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared highlight state, changed by the global PinkChanged event, by Ctrl+H and by
    ''' HighlightRequiredFields.
    ''' </summary>
    Private Shared _PinkON As Boolean
    Private _ReportMessage As String
    Private _StatusMessage As String
    ''' <summary>
    ''' Caption text used by Description when no link node has been assigned.
    ''' </summary>
    Private _DEFAULTDESC As String = "Ixnodex H.S. pre-Payroll Retirement Excp Report (RCA810)"

    ''' <summary>
    ''' Subscribes once per type, so every instance follows the global PinkChanged event; the
    ''' handler is never detached.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub
    Public Property MyLinkNode As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property
    ''' <summary>
    ''' Upper-cases the value on both set and get, so a selection such as "rca810" still matches the
    ''' Case "RCA810" branches.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper

        End Set
    End Property

    ''' <summary>
    ''' Passes True to WindowMenu_Add on close, the counterpart of the False call made during Load.
    ''' </summary>
    Private Sub frmRCA810_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmRCA810_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Status strips are built first because DisplayMsg needs _SSManager, and later steps may
        ' post messages.
        Call SetUpStatusStrips()
        Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
        ' Set form icons (Save via Preset)
        tlStrpBttnSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"

        ' Set form icons (Retrieve via Preset)
        tlStrpBttnRetrieve.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"

        ' Set form icons (clear screen)
        tlStrpBttnClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"

        ' Set form icons (submit)
        tlStrpBttnSubmit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"

        ' Set form icons (print screen)
        tlStrpBttnPrtScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"

        tlStrpBttnClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        Call SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        Call SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        Dim X As Size

        ' Reads the raw field. The property setter has already upper-cased it, so no further
        ' conversion is needed here.
        Select Case _ReportSelection
            Case "RCA810"
                With RCA810
                    .Left = 40
                    .Top = 80
                End With

                ' The form is hidden while the control is added and the form is resized.
                Me.Visible = False
                Me.Controls.Add(RCA810)
                X = ucRCA810.MySize
                ' Pads the control's size by 100 horizontally and 170 vertically. For example, a
                ' 600x400 control gives a 700x570 form.
                Me.Size = New Size(X.Width + 100, X.Height + 170)
                SetFormTitle("Ixnodex H.S. Pre-payroll Retirement Exception Report (RCA810)")
                GetRequiredFields()
        End Select

        ' Set the state of the menu item for past jobs.
        Call EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)

        WindowMenu_Add(Me, Description, False)
        'Clean up any potentially sticking wait forms
        Try
            My.Forms.frmWait.Close()
        Catch ex As Exception

        End Try


    End Sub

    Private Sub frmRCA810_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' The caption is rebuilt on every repaint from Description() and the district string;
            ' any error is ignored.
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmRCA810_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

#Region "required fields"


    Private Sub Form_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+H flips the shared highlight flag and applies the new state to this form at once.
        If e.Control = True AndAlso e.KeyCode = Keys.H Then
            'required field toggle
            _PinkON = Not _PinkON
            If _PinkON = True Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Asks the control which inputs are required, registers them with the highlighter, and takes
    ''' the starting highlight state from the user's auto-highlight setting.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim cRequired() As Windows.Forms.Control
        cRequired = RCA810.GetRequiredFields
        RegisterForm(Me, cRequired)
        _PinkON = modGlobal.SettingsAutoHighlightRequiredFields
        If _PinkON = True Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            UnHighlightRequiredFields(Me)
        End If
    End Sub

#End Region


    Public Shared Sub LoadSelection(ByVal selectTree As String)
        ' Sets the selection on the instance held by EntryPoint._RCA810form, not on the instance
        ' the call is made through.
        EntryPoint._RCA810form.ReportSelection = selectTree
    End Sub

    Friend Sub HighlightRequiredFields(ByVal TurnON As Boolean)
        _PinkON = TurnON
        If _PinkON = True Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            UnHighlightRequiredFields(Me)
        End If
    End Sub


    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)

    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Call Submit()
    End Sub

    ''' <summary>
    ''' Flow: reset the script buffer, validate, build the request, attach the callbacks, send,
    ''' wait, report the result, then detach the callbacks.
    ''' </summary>
    Private Sub Submit()

        Dim sRequest As String = ""

        ' Clears the earlier run's script so that View Job Script shows only the rows from this
        ' request.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Dim bOK As Boolean = True
        Dim sMaj As String
        Dim sMin As String
        Dim st1 As Date
        Dim ts As TimeSpan

        Select Case ReportSelection
            Case "RCA810"
                ' On a failed check the sub exits before any handler is attached or any request is
                ' sent; CheckRCA810 has already posted the reason.
                bOK = CheckRCA810()
                If bOK Then
                    DisplayMsg("")
                    ' ucRCA810.Send receives sRequest, which then becomes the payload of the
                    ' command sent below.
                    ucRCA810.Send(sRequest)
                Else
                    Exit Sub
                End If
        End Select

        ' Major/minor command "03"/"01" is used for every selection, including the RCA810 case
        ' below.
        sMaj = "03"
        sMin = "01"

        Select Case _ReportSelection
            Case "RCA810"
                sMaj = "03"
                sMin = "01"

        End Select

        EntryPoint._SCBJobMenu._MyLocalName = "_SCBJobMenu"
        EntryPoint._SCBJobMenu._MyConsumerFormName = Me.Name
        ' Turns caching off and empties the callback buffer so that no reply from an earlier job
        ' is processed again.
        EntryPoint._SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCBJobMenu.ResetRecords() ' Clear buffer

        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        EntryPoint.__LastJobTime = Now()            ' Capture time Job was launched
        EntryPoint.__LastLinkNodeText = Description() ' Capture which report is being run
        ' Removing before adding keeps one subscription. A duplicate would run ProcessReport twice
        ' per reply and write every script row twice.
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")
        EntryPoint._SocketProxyJobMenu.SendCommand(New ServerCommandInfo(EntryPoint._SocketProxyJobMenu.TaskInfo, sMaj, sMin, "00", "Y", sRequest))
        st1 = Now()
        ts = Now - st1
        ' DoEvents keeps the UI and socket callbacks running. For example, a request sent at 0 s
        ' with no reply by 120 s calls HandleTimeout, which clears _IsSearching and ends this
        ' loop.
        Do While _IsSearching = True
            Application.DoEvents()
            ts = Now - st1
            If ts.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        Loop

        ' Has no time limit. It waits until ProcessReport gets a terminal reply or HandleTimeout
        ' runs from the socket's own timeout event.
        Do While _IsProcessing = True
            Application.DoEvents()
        Loop

        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            ' The message-box icon is chosen by prefix: "Error" replies are critical, "Job
            ' launched: " replies are informational, and any other text only updates the status
            ' strip.
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If

        EntryPoint.CheckJobComplete()           ' Check to see if it's time to send "job complete" message to SMS.
        'update job history menu
        Call EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
        ' Detaches again on every path. Removing a handler that is no longer attached does
        ' nothing.
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    ''' <summary>
    ''' Either both comment dates are blank or both are filled with To not earlier than From. On
    ''' failure it posts a message and moves focus to the To field.
    ''' </summary>
    Private Function CheckRCA810() As Boolean

        Dim bOK As Boolean = True
        With RCA810
            Dim qDateFrom As Date = .qdpCommentDateFrom.DateOnScreen
            Dim qDateTo As Date = .qdpCommentDateTo.DateOnScreen
            If isZeroDate(qDateFrom) AndAlso isZeroDate(qDateTo) Then
                bOK = True
            ElseIf isZeroDate(qDateFrom) AndAlso Not isZeroDate(qDateTo) OrElse isZeroDate(qDateTo) AndAlso Not isZeroDate(qDateFrom) Then
                bOK = False
                DisplayMsg("If one date is entered, so should the other.")
                Try
                    .qdpCommentDateTo.MaskedTB.Focus()
                Catch ex As Exception

                End Try

            ElseIf qDateTo < qDateFrom Then
                bOK = False
                DisplayMsg("'To' date must not be earlier than 'From' date.")
                Try
                    .qdpCommentDateTo.MaskedTB.Focus()
                Catch ex As Exception

                End Try

            End If
        End With

        Return bOK

    End Function


    ''' <summary>
    ''' Detaches both callbacks and clears both flags, which releases both of Submit's wait loops at
    ''' once.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex As Exception

        End Try

        Try
            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        _IsSearching = False
        _IsProcessing = False

    End Sub
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)
        ' Moves Submit from its first wait loop to its second. The processing flag stays True
        ' until an error, a terminal script reply or a timeout.
        _IsProcessing = True
        _IsSearching = False

        Dim jobScriptLine As String
        Dim i As Double
        Dim len As Integer
        Dim chunks As Double


        Select Case MH.strCmd
            Case "01"

                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            ' Status "02" or "03" is a launch failure whose code is command,
                            ' option and status joined together, for example "(code:010102)".
                            Case "00", "01"
                                'Do Nothing

                            Case "02", "03"

                                'Report Info
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                ' remove handlers
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                        End Select
                End Select

            Case "03"

                Select Case MH.strOption
                    Case "00"
                        ' get new & old jobnumbers for history queue in menu scheme.
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            'no job number
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            ' remove handlers
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            EntryPoint.__LastJobNumber = Strings.Left(strInfo, 10).Trim ' Capture Job number
                            _StatusMessage = "Last Job " & EntryPoint.__LastJobNumber
                            _ReportMessage = "Job launched: " & EntryPoint.__LastJobNumber
                        End If
                        ' Set on both branches. The success branch leaves _IsProcessing True, so
                        ' Submit keeps waiting for the script replies.
                        EntryPoint.booServerResponse = True

                    Case "01"
                        Select Case MH.strStatus
                            Case "01"
                                ' Do Nothing
                            Case "02"
                                len = 0
                                ' sender must be a TELTANORSocketProxy or the cast throws. MPE
                                ' rows are 72 characters wide, all others 128.
                                If CType(sender, TELTANORSocketProxy).ServerDataType = "MPE" Then
                                    len = 72
                                Else
                                    len = 128
                                End If

                                ' Double division plus one for any remainder. For example, 300
                                ' characters at 128 per row gives 2.34375, then 3.34375, and CInt
                                ' gives 3 rows.
                                chunks = (strInfo.Length) / len

                                If (strInfo.Length Mod len <> 0) Then chunks = chunks + 1
                                ' Preserve keeps rows from earlier replies; new rows start at
                                ' intJobScriptEntries.
                                ReDim Preserve holdJobScript(CInt(chunks) + intJobScriptEntries)
                                For i = 1 To chunks
                                    ' Mid is 1-based, so row i starts at (i-1)*len+1. The last row
                                    ' may be shorter than len.
                                    jobScriptLine = getJobScriptLine(Mid(strInfo, 1 + (CInt(i) - 1) * len, len))
                                    holdJobScript(CInt(i - 1) + intJobScriptEntries) = jobScriptLine
                                Next
                                intJobScriptEntries += CInt(chunks)
                            ' Any other status ends the script stream: the handlers are detached
                            ' and Submit's second loop is released.
                            Case Else
                                ' remove handlers
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select

                End Select


        End Select

    End Sub
    ''' <summary>
    ''' Both forms begin with a space. A "PACT" row gets no line break, so the next row is joined
    ''' onto the same line when the script is joined for display.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim js1 As String = ""
        ' The row is compared after trimming, so only a "PACT" row is written
        ' as " !PACT" with no line break; every other row is trimmed and ends with a new line.
        If s1.Trim = "PACT" Then
            js1 &= " !" & s1.Trim
        Else
            js1 &= " " & s1.Trim & Environment.NewLine
        End If
        Return js1
    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click

        Select Case ReportSelection
            Case "RCA810"
                RCA810.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA810"
                Call SaveRCA810()
        End Select
    End Sub


    ''' <summary>
    ''' The toolbar button and the Retrieve Presets menu item share this handler.
    ''' </summary>
    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
                                                                                                     tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA810"
                Call RetrieveRCA810()
                Me.BringToFront()
        End Select
    End Sub


    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA810"
                Call SaveRCA810()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA810"
                RCA810.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubmitToolStripMenuItem.Click
        Call Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With EntryPoint.JobScriptForm
                ' Rows are joined with no separator because each row carries its own line break.
                ' Any display error is ignored.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception
        End Try
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The status strip manager is created per form and is needed by DisplayMsg.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.Normal, DATA_FORM_MODE.NONE)
    End Sub

    ''' <summary>
    ''' Only trailing spaces are removed, so an all-space string counts as blank, and Len of Nothing
    ''' is 0.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean

        ' **********************************************************************************
        '   Description:  function that checks to see if a string contains a value
        '
        '   Parameters: strValue:  String that will be checked for blank entry
        '   Returns:    BlankStringValue = True when the string is blank
        '
        ' ***********************************************************************************

        Dim intTemp As Boolean

        intTemp = False                ' initialize function value

        If Len(RTrim(strValue)) < 1& Then
            intTemp = True
        End If

        BlankStringValue = intTemp

    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)

        ' *****************************************************************************************
        '   Description:  SUBroutine that manipulates Form title
        '
        '   Parameters: strTitle: the form title
        '   Returns:    NONE
        '
        ' ******************************************************************************************

        Dim lngCount As Long
        Dim stCenterBuffer As String
        Dim lngCenterSpaces As Long
        Dim stFrmTitle As String                 ' Form Title
        Dim stFrmDB As String                    ' database name
        Dim stDistYear As String                 ' year and district


        stFrmTitle = strTitle                                   ' get the form title
        stFrmDB = "TELTANOR/OASIS"
        stDistYear = "Year: " & UserYear _
                 & " Dist: " & UserDiNo _
                 & " - " & RTrim(UserDiName)

        ' Splits the space left from a 120-character budget into two gaps. For example, lengths
        ' 60, 14 and 30 give (120-104)\2 = 8 spaces on each side of the district text. A total
        ' above 120 makes the count negative, the loop never runs, and no padding is added.
        lngCenterSpaces = (120 - (Len(stFrmTitle) + Len(stFrmDB) + _
                Len(stDistYear))) \ 2&
        stCenterBuffer = ""
        For lngCount = 1& To lngCenterSpaces
            stCenterBuffer = stCenterBuffer + " "
        Next lngCount

        Me.Text = stFrmTitle + stCenterBuffer + stDistYear + stCenterBuffer + stFrmDB

    End Sub

    'Global DATA LOAD
    Public Shared Sub SaveData(ByVal x() As String)
        ' Works through EntryPoint._RCA810form, not through an instance, and saves under its
        ' MyLinkNode.MasterFileID, so that link node must be assigned first.
        Select Case EntryPoint._RCA810form.ReportSelection
            Case "RCA810"
                dataRCA810 = x
                modGlobal.SaveUserPreset(EntryPoint._RCA810form.MyLinkNode.MasterFileID, dataRCA810)
        End Select
    End Sub

    Public Shared Function RetrieveData() As String()
        ' Returns Nothing for any selection other than RCA810.
        Select Case EntryPoint._RCA810form.ReportSelection
            Case "RCA810"
                dataRCA810 = modGlobal.GetUserPreset(EntryPoint._RCA810form.MyLinkNode.MasterFileID)
                Return dataRCA810
            Case Else
                Return Nothing
        End Select

    End Function


    Private Sub RetrieveRCA810()
        Dim x() As String = RetrieveData() 'get stored values

        ' Ignores a missing, empty or title-less preset. Past this check, indexes up to 24 are
        ' read, so a stored preset needs at least 25 entries.
        If x Is Nothing OrElse x.Length = 0 OrElse x(0) Is Nothing Then Exit Sub

        With RCA810
            ' Layout: 0 title, 1 sort option, 2 comments option, 3 to 12 error codes, 13 to 22
            ' comment types, and 23 and 24 the From and To dates as CCYYMMDD.
            .qtbReportTitle.Text = Trim(x(0))
            SelectItemByString(.qcbSortOption, Trim(x(1)), True, True, -1, -1)
            SelectItemByString(.qcbComments, Trim(x(2)), True, True, -1, -1)
            .qtbErrorCodes1.Text = Trim(x(3))
            .qtbErrorCodes2.Text = Trim(x(4))
            .qtbErrorCodes3.Text = Trim(x(5))
            .qtbErrorCodes4.Text = Trim(x(6))
            .qtbErrorCodes5.Text = Trim(x(7))
            .qtbErrorCodes6.Text = Trim(x(8))
            .qtbErrorCodes7.Text = Trim(x(9))
            .qtbErrorCodes8.Text = Trim(x(10))
            .qtbErrorCodes9.Text = Trim(x(11))
            .qtbErrorCodes10.Text = Trim(x(12))
            Dim y() As String = New String(9) {}
            ' Copies the ten comment-type values at indexes 13 to 22 into a zero-based array for
            ' the control.
            Array.Copy(x, 13, y, 0, 10)
            .SetCommentValues(y)
            .qdpCommentDateFrom.Value = getDateFromCCYYMMDDString(Trim(x(23)))
            .qdpCommentDateTo.Value = getDateFromCCYYMMDDString(Trim(x(24)))
        End With
    End Sub


    Private Sub SaveRCA810()
        ' The layout matches RetrieveRCA810. Only indexes 0 to 24 are filled; the rest stay
        ' Nothing.
        Dim x(100) As String
        With RCA810
            x(0) = Trim(.qtbReportTitle.Text)
            ' Only the first character of each combo text is stored; an empty combo text stores an
            ' empty value.
            x(1) = Strings.Left(CType(.qcbSortOption, ComboBox).Text, 1)
            x(2) = Strings.Left(CType(.qcbComments, ComboBox).Text, 1)
            x(3) = Trim(.qtbErrorCodes1.Text)
            x(4) = Trim(.qtbErrorCodes2.Text)
            x(5) = Trim(.qtbErrorCodes3.Text)
            x(6) = Trim(.qtbErrorCodes4.Text)
            x(7) = Trim(.qtbErrorCodes5.Text)
            x(8) = Trim(.qtbErrorCodes6.Text)
            x(9) = Trim(.qtbErrorCodes7.Text)
            x(10) = Trim(.qtbErrorCodes8.Text)
            x(11) = Trim(.qtbErrorCodes9.Text)
            x(12) = Trim(.qtbErrorCodes10.Text)
            ' GetValues(True) must return at least ten values or Array.Copy throws.
            Array.Copy(RCA810.UcCommentTypes1.GetValues(True), 0, x, 13, 10)
            ' Dates are stored as CCYYMMDD strings, the form that RetrieveRCA810 converts back.
            x(23) = getCCYYMMDDStringFromDate(.qdpCommentDateFrom.DateOnScreen)
            x(24) = getCCYYMMDDStringFromDate(.qdpCommentDateTo.DateOnScreen)
        End With
        Call SaveData(x)
    End Sub

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' Set the state of the menu item for past jobs.
        Call EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
    End Sub
    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub
    ''' <summary>
    ''' Feeds the caption, the window menu and the last-job record. A link node's description is
    ''' trimmed before use.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function
End Class
