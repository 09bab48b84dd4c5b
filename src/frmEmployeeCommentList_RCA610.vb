' Runs the Employee Comment List (RCA610) report screen. It hosts a ucRCA610 control, checks its
' entries, sends them through ucRCA610.Send and HRJobLauncher, and saves or restores user presets
' keyed by the link node's MasterFileID. The shared ReportSelection decides what every action
' does, and only "RCA610" does anything. LoadSelection must set it before Load runs, because the
' getter calls ToUpper and throws while it is still Nothing. Job script lines come from the
' launcher or from server messages handled in ProcessReport. They collect in the shared
' holdJobScript, which the View Job Script menu joins for display.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures

Public Class frmEmployeeCommentList_RCA610

#Region "Member Variables"
    ''' <summary>
    ''' Shared by every instance of the form; ProcessReport clears it and HandleTimeout resets it.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Shared flag; ProcessReport sets it on entry and clears it when the job ends or fails, and
    ''' HandleTimeout also clears it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False

    ''' <summary>
    ''' The report's input control; Load places it on the form only when ReportSelection is
    ''' "RCA610", and every check, save and retrieve reads its fields.
    ''' </summary>
    Friend RCA610 As New ucRCA610
    ''' <summary>
    ''' Shared, so one selection applies to all instances; it is always stored uppercased.
    ''' </summary>
    Private Shared _ReportSelection As String

    Friend snapshotFile() As String
    Friend snapshotSize As Integer

    Friend retrieveClick As Boolean = False

    Private _SSManager As TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Shared job script buffer that starts with two empty slots; Submit resets it to that size,
    ''' and SubmitJob replaces it or ProcessReport grows it.
    ''' </summary>
    Public Shared holdJobScript() As String = New String(1) {}
    ''' <summary>
    ''' Count of filled job script lines; ProcessReport appends new lines starting at this index and
    ''' then adds to it.
    ''' </summary>
    Private intJobScriptEntries As Integer

    Friend ReportName As String = ""

    ' Form Level Variables

    Private Shared _PinkON As Boolean

#End Region

#Region "Event Handlers"
    Private Shared Sub HandlePinkModeChange(pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    ''' <summary>
    ''' Runs once for the type, so one static handler keeps the shared _PinkON in step with
    ''' highlighter changes for all instances.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    ''' <summary>
    ''' Shared preset buffer with 101 slots, overwritten by SaveData and RetrieveData; SaveRCA610
    ''' and RetrieveRCA610 declare locals of the same name that hide it.
    ''' </summary>
    Private Shared dataRCA610() As String = New String(100) {}
#End Region

#Region "Properties"
    'Local variable for the LinkNode object reference.
    Private _MyLinkNode As LinkNode
    Private Const _DEFAULTDESC As String = "Employee Comment list (RCA610)"

    ''' <summary>
    ''' Falls back to the default text until MyLinkNode is set; the result feeds the window menu,
    ''' the caption and the job launch.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return (_DEFAULTDESC)
        Else
            Return (Trim(_MyLinkNode.Description))
        End If
    End Function

    'When setting the node for this instance, keep a reference to it, as we'll need it
    'in a variety of situations.
    Public Property MyLinkNode As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

    ''' <summary>
    ''' Both accessors uppercase, so LoadSelection("rca610") still matches Case "RCA610"; setting
    ''' Nothing throws inside the setter.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal Value As String)
            _ReportSelection = Value.ToUpper
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Report and status text filled by SubmitJob from the launcher and by ProcessReport from
    ''' server replies.
    ''' </summary>
    Private _ReportMessage As String
    Private _StatusMessage As String
    ''' <summary>
    ''' Guards against starting a second submission while one is in progress.
    ''' </summary>
    Private _IsSubmitting As Boolean

#Region "Form Operations"
    Private Sub frmEmployeeCommentList_RCA610_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Ctrl+S is swallowed while a submission is running, so the shortcut cannot start another
        ' one.
        If e.Control AndAlso e.KeyCode = Keys.S Then
            If _IsSubmitting Then
                e.Handled = True
                e.SuppressKeyPress = True
            End If
        End If
    End Sub

    Private Sub frmEmployeeCommentList_RCA610_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    ''' <summary>
    ''' Status strips are built first because DisplayMsg depends on _SSManager; toolbar icons and
    ''' tooltips follow.
    ''' </summary>
    Private Sub frmEmployeeCommentList_RCA610_Load(sender As Object, e As EventArgs) Handles Me.Load
        SetUpStatusStrips()
        tlStrpBttnSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"
        tlStrpBttnRetrieve.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"
        tlStrpBttnClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"
        tlStrpBttnSubmit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"
        tlStrpBttnPrtScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"
        tlStrpBttnClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        ' Setup recently submitted jobs menu & its toolbar button
        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        Select Case ReportSelection
            Case "RCA610"
                With RCA610
                    .Left = 40
                    .Top = 80
                    ' The form stays hidden while the control is added and the form is resized.
                    ' For example, a control MySize of 600x400 gives a 700x570 form.
                    Me.Visible = False
                    Me.Controls.Add(RCA610)
                    Me.Size = New System.Drawing.Size((ucRCA610.MySize.Width + 100), (ucRCA610.MySize.Height + 170))
                    SetFormTitle("Employee Retirement Comments List (RCA610)")
                    ' Must follow Controls.Add, because the highlighter is registered against this
                    ' form and its required controls.
                    GetRequiredFields()
                End With
        End Select

        ' Sets the recent-jobs menu state at load; the File menu and SubmitJob refresh it again
        ' later.
        SetJobHistoryMenuState(tsmRecentJobs)
        WindowMenu_Add(Me, Description, False)
    End Sub

    Private Sub frmEmployeeCommentList_RCA610_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Rebuilds the caption on every repaint; any failure is ignored so painting continues.
        Try
            SetupFormCaption(Me, Description, GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
            ' best effort
        End Try
    End Sub

    Private Sub Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.H
                ' Ctrl+H flips the shared highlight state and applies it to this form at once.
                If e.Control Then
                    _PinkON = Not _PinkON
                    If _PinkON Then
                        RequiredFieldsHighlighter.HighlightRequiredFields(Me)
                    Else
                        RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
                    End If
                End If
        End Select
    End Sub
#End Region

#Region "Form Setup"

    Private Sub GetRequiredFields()
        ' Gets the control's required fields, registers them, and starts in the highlight state
        ' the user setting asks for.
        Dim controls = RCA610.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, controls)
        _PinkON = modGlobal.SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' True when the value is empty, Nothing or only trailing spaces, since RTrim leaves such
    ''' values with zero length.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        BlankStringValue = False
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If
    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim i As Long
        Dim strLeft As String = strTitle
        Dim strRight As String = "TELTANOR/OASIS"
        Dim strMiddle As String = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)
        ' Centres the middle text in a 120-character title. A 42-character title, the 14-character
        ' right text and a 30-character middle give (120-86)\2 = 17 spaces on each side; if the
        ' total exceeds 120 the count is negative, the loop never runs and no padding is added.
        Dim lngSpaces As Long = (120 - (Len(strLeft) + Len(strRight) + Len(strMiddle))) \ 2
        Dim strSpaces As String = ""

        For i = 1 To lngSpaces
            strSpaces &= " "
        Next

        Text = strLeft & strSpaces & strMiddle & strSpaces & strRight
    End Sub
#End Region

#Region "StatusStrip Operations"
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        ' Configures the status strip manager that DisplayMsg writes to; it must run before any
        ' DisplayMsg call.
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Panel, TELTANOREnumerations.DATA_FORM_MODE.None)
    End Sub

#End Region

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

#Region "MenuStrip Operations"
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        ' Goes through the shared _RCA610form reference; because _ReportSelection is shared, the
        ' value applies to every instance.
        _RCA610form.ReportSelection = selectTree
    End Sub

    Private Sub Submit()
        ' Re-entry guard; a call made while a submission is running does nothing.
        If _IsSubmitting Then
            Exit Sub
        End If

        _IsSubmitting = True

        Dim msg As String = ""
        ' Clears the line count and the job script viewer text before any new script lines arrive.
        intJobScriptEntries = 0
        frmJobScript.RichText = ""

        Select Case ReportSelection
            Case "RCA610"
                ' A failed check clears the guard so the user can fix the fields and submit again.
                If Not CheckRCA610() Then
                    _IsSubmitting = False
                    Exit Sub
                End If

                ' Drops the previous job's script, leaving two empty slots.
                ReDim holdJobScript(1)
                ' Status message is set later
                DisplayMsg("")
                ' msg goes to ucRCA610.Send and then, as it stands after that call, to the
                ' launcher.
                ucRCA610.Send(msg)
                SubmitJob(msg)
        End Select
    End Sub

    Private Sub SubmitJob(ByVal msg As String)
        _IsSubmitting = True
        Dim launchJob As New HRJobLauncher

        ' Script lines and the line count are kept only when the launch succeeds; the messages are
        ' read either way.
        If launchJob.SubmitJob(msg, Description) Then
            launchJob.GetJobNumber()
            holdJobScript = launchJob.GetJobScriptLines()
            intJobScriptEntries = launchJob.GetLineCount()
        End If

        _ReportMessage = launchJob.GetReportMessage
        _StatusMessage = launchJob.GetStatusMessage
        launchJob = Nothing

        ' A message box appears only for messages that begin with "Error" or "Job launched: "; any
        ' other non-empty text goes only to the status bar.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If

        CheckJobComplete()

        SetJobHistoryMenuState(tsmRecentJobs)
        ' Clears the re-entry guard set in Submit, so the next submit can run.
        _IsSubmitting = False
    End Sub

    Private Function CheckRCA610() As Boolean
        ' The checks run in order and the first failure sets the message and focus: a sort option
        ' must be chosen, and each SSN box must be empty or hold exactly 9 characters, so
        ' "12345678" fails.
        CheckRCA610 = True

        With RCA610
            If .qcboSortBy.Text = "" Then
                CheckRCA610 = False
                DisplayMsg("You must select the Sort Option.")
                ' Focus failures are ignored, so a control that cannot take focus does not stop
                ' validation.
                Try
                    .qcboSortBy.Focus()
                Catch ex As Exception
                End Try
                CheckRCA610 = False
            ElseIf .mskSSN1.Text <> "" AndAlso .mskSSN1.Text.Length <> 9 Then
                CheckRCA610 = False
                DisplayMsg("if an ssn is entered, it must have 9 digits")
                Try
                    .mskSSN1.Focus()
                Catch ex As Exception
                End Try
                CheckRCA610 = False
            ElseIf .mskSSN2.Text <> "" AndAlso .mskSSN2.Text.Length <> 9 Then
                CheckRCA610 = False
                DisplayMsg("if an ssn is entered, it must have 9 digits")
                Try
                    .mskSSN2.Focus()
                Catch ex As Exception
                End Try
                CheckRCA610 = False
            ElseIf .mskSSN3.Text <> "" AndAlso .mskSSN3.Text.Length <> 9 Then
                CheckRCA610 = False
                DisplayMsg("if an ssn is entered, it must have 9 digits")
                Try
                    .mskSSN3.Focus()
                Catch ex As Exception
                End Try
                CheckRCA610 = False
            ElseIf .mskSSN4.Text <> "" AndAlso .mskSSN4.Text.Length <> 9 Then
                CheckRCA610 = False
                DisplayMsg("if an ssn is entered, it must have 9 digits")
                Try
                    .mskSSN4.Focus()
                Catch ex As Exception
                End Try
                CheckRCA610 = False
            ElseIf .mskSSN5.Text <> "" AndAlso .mskSSN5.Text.Length <> 9 Then
                CheckRCA610 = False
                DisplayMsg("if an ssn is entered, it must have 9 digits")
                Try
                    .mskSSN5.Focus()
                Catch ex As Exception
                End Try
                CheckRCA610 = False
            Else
                CheckRCA610 = True
            End If
        End With
    End Function

    ' Handle the server timeout event.  This event is raised when the thread has failed to receive a receive complete message
    ' from the server within a certain given time period (this is set in the socket object in TELTANORNetBase).  
    'If a server timeout occurs, the flags are cleared and the server processing button is reset on the connecion form for the user.
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex As Exception
            'If process report is not an added handler - return control.
        End Try

        Try
            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
            'If handle timeout is not an added handler - return control.
        End Try
        ' Both shared flags are cleared after the handlers are removed, whether or not removal
        ' succeeded.
        _IsSearching = False
        _IsProcessing = False
    End Sub


    ''' <summary>
    ''' Dispatches on the command, option and status codes in the header. Command 01/option 01 with
    ''' status 02 or 03 is a launch error. Command 03/option 00 carries the job number. Command
    ''' 03/option 01 brings script data in status 02 and ends the job in status 03. Every ending
    ''' path removes both handlers and clears _IsProcessing.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        'Display the information received from the server to the user.

        _IsProcessing = True
        _IsSearching = False
        Dim tempLine As String
        Dim intRecordSize As Integer
        Dim intJobScriptLines As Double, i As Double

        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00", "01"
                            Case "02", "03"
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                '*** testing and end of job
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
            Case "03"
                Select Case MH.strOption
                    Case "00"
                        ' Last Info(10 characters) is the returned job number
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            '*** testing and end of job
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If
                        ' Set on both the error and the success branch of the job number reply.
                        booServerResponse = True
                    Case "01"
                        'Write the information received from the server to the appropriate file.
                        Select Case MH.strStatus
                            Case "02"
                                ' Record width depends on the server type: 72 characters for MPE
                                ' and 128 for the rest.
                                If CType(sender, TELTANORSocketProxy).ServerDataType = "MPE" Then
                                    intRecordSize = 72
                                Else
                                    intRecordSize = 128
                                End If

                                ' Rounds the line count up. For example, 300 characters at width
                                ' 128 give 2 full records plus a 44-character remainder, so 3
                                ' lines.
                                intJobScriptLines = CType(strInfo.Length \ intRecordSize, Double)
                                If (strInfo.Length Mod intRecordSize) <> 0 Then
                                    intJobScriptLines += 1.0#
                                End If
                                ReDim Preserve holdJobScript(CInt(intJobScriptLines) + intJobScriptEntries)

                                For i = 1 To intJobScriptLines
                                    ' Mid takes the i-th fixed-width slice; the last slice may be
                                    ' shorter than the record width.
                                    tempLine = getJobScriptLine(Mid(strInfo, 1 + (CInt(i) - 1) * intRecordSize, intRecordSize))
                                    holdJobScript(CInt(i - 1) + intJobScriptEntries) = tempLine
                                Next
                                intJobScriptEntries += CInt(intJobScriptLines)
                            Case "01"
                            Case "03"
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
        End Select
    End Sub

    Private Function getJobScriptLine(ByVal s1 As String) As String
        ' Handels Pact Lines (for MPE,NT and AIX where appropriate)
        If s1.Trim = "PACT" Then
            getJobScriptLine = " !" & s1.Trim
        Else
            getJobScriptLine = " " & s1.Trim & Environment.NewLine
        End If
    End Function

    Private Sub tlStrpBttnClear_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA610"
                RCA610.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnSave_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSave.Click, SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA610"
                SaveRCA610()
        End Select
    End Sub

    ''' <summary>
    ''' Preset layout: 0 is the report name at width 30, 1 the sort index, 2 the district text, 3 to
    ''' 12 the ten comment-type values, and 13 to 17 the five SSNs at width 9. RetrieveRCA610 reads
    ''' the same positions.
    ''' </summary>
    Public Sub SaveRCA610()
        Dim dataRCA610(100) As String

        dataRCA610(0) = GetFixedLengthString(Trim(RCA610.qtxtReportName.Text), 30, " "c, True)

        dataRCA610(1) = RCA610.qcboSortBy.SelectedIndex.ToString
        dataRCA610(2) = RCA610.qcbDistricts.Text

        ' Save Selection Criteria Array values
        Array.Copy(RCA610.UcCommentTypes1.GetValues(True), 0, dataRCA610, 3, 10)

        dataRCA610(13) = GetFixedLengthString(Trim(RCA610.mskSSN1.Text), 9, " "c, True)
        dataRCA610(14) = GetFixedLengthString(Trim(RCA610.mskSSN2.Text), 9, " "c, True)
        dataRCA610(15) = GetFixedLengthString(Trim(RCA610.mskSSN3.Text), 9, " "c, True)
        dataRCA610(16) = GetFixedLengthString(Trim(RCA610.mskSSN4.Text), 9, " "c, True)
        dataRCA610(17) = GetFixedLengthString(Trim(RCA610.mskSSN5.Text), 9, " "c, True)

        SaveData(dataRCA610)
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(sender As Object, e As EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA610"
                RetrieveRCA610()
                Me.BringToFront()
                Me.Focus()
        End Select
    End Sub

    Private Sub RetrieveRCA610()
        Dim dataRCA610() As String = RetrieveData()
        ' A missing or empty preset, or one without a report name, leaves the fields untouched.
        If dataRCA610 Is Nothing OrElse dataRCA610.Length = 0 OrElse dataRCA610(0) Is Nothing Then Exit Sub

        With RCA610
            RCA610.qtxtReportName.Text = Trim(dataRCA610(0))

            Dim sortBy As Integer
            ' If parsing fails, sortBy stays 0 and the first sort option is selected.
            Integer.TryParse(Trim(dataRCA610(1)), sortBy)
            RCA610.qcboSortBy.SelectedIndex = sortBy
            RCA610.qcbDistricts.Text = Trim(dataRCA610(2))

            Dim commentArray(9) As String
            ' Needs a preset with at least 13 entries, or Array.Copy throws.
            Array.Copy(dataRCA610, 3, commentArray, 0, 10)

            .SetCommentValues(commentArray)

            RCA610.mskSSN1.Text = Trim(dataRCA610(13))
            RCA610.mskSSN2.Text = Trim(dataRCA610(14))
            RCA610.mskSSN3.Text = Trim(dataRCA610(15))
            RCA610.mskSSN4.Text = Trim(dataRCA610(16))
            RCA610.mskSSN5.Text = Trim(dataRCA610(17))

        End With
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA610"
                RCA610.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSubmit.Click, SubmitToolStripMenuItem.Click
        Call Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintScreenToolStripMenuItem.Click, tlStrpBttnPrtScreen.Click
        PrintForm(Me, True, True, "")
    End Sub

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClose.Click, CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm
                ' Joins the buffered lines with newlines for display; any error is ignored, so the
                ' menu does nothing instead of failing.
                .RichText = Join(holdJobScript, vbNewLine)
                .Show()
            End With
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Public Shared Sub SaveData(x() As String)
        ' Shared and tied to _RCA610form; that instance must have MyLinkNode set, because its
        ' MasterFileID keys the stored preset.
        Select Case _RCA610form.ReportSelection
            Case "RCA610"
                dataRCA610 = x
                SaveUserPreset(_RCA610form.MyLinkNode.MasterFileID, dataRCA610)
        End Select
    End Sub

    Public Shared Function RetrieveData() As String()
        ' Any selection other than "RCA610" returns Nothing, which RetrieveRCA610 treats as no
        ' preset.
        Select Case _RCA610form.ReportSelection
            Case "RCA610"
                dataRCA610 = GetUserPreset(_RCA610form.MyLinkNode.MasterFileID)
                RetrieveData = dataRCA610
            Case Else
                RetrieveData = Nothing
        End Select
    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' Refreshes the recent-jobs entry each time the File menu opens, so it reflects jobs
        ' submitted since load.
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        ' The grid is refreshed before the window is shown, so it lists current jobs.
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub
End Class
