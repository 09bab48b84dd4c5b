' Builds the request form for the STRS History Report: it hosts the report's input control, checks
' the reporting period, sends a job-launch command to the server and waits for the answer. Submit
' attaches ProcessReport and HandleTimeout to the shared _SCBJobMenu callback, sends through
' _SocketProxyJobMenu, then pumps messages while the shared _IsSearching and _IsProcessing flags
' are set; the callbacks clear those flags to end the wait. Job-script lines from the reply build
' up in holdJobScript, which the View Job Script menu joins for display. Presets map the control's
' fields to a fixed string array, stored per MasterFileID through the shared SaveData and
' RetrieveData.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Public Class frmRCA660

    ''' <summary>
    ''' Shared wait flags. Submit loops until ProcessReport or HandleTimeout clears _IsSearching,
    ''' then loops again until _IsProcessing is cleared.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False

    ''' <summary>
    ''' The report's input control. Load adds it to the form only when the selection is "RCA660",
    ''' and every handler reads its fields through this instance.
    ''' </summary>
    Friend RCA660 As New ucRCA660
    ''' <summary>
    ''' Shared by all instances and always stored upper-case. It must be set, normally through
    ''' LoadSelection, before the form loads, because the ReportSelection getter calls ToUpper on
    ''' it.
    ''' </summary>
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer

    Friend retrieveClick As Boolean = False

    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    Friend errorMsg As String

    ''' <summary>
    ''' Job-script lines from the server's reply. Submit resets it to two empty slots, and
    ''' ProcessReport grows it as chunks arrive.
    ''' </summary>
    Public Shared holdJobScript(1) As String

    ''' <summary>
    ''' Number of job-script lines written for the current submit, which is also the index where the
    ''' next chunk starts.
    ''' </summary>
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""

    ''' <summary>
    ''' The preset array most recently saved or retrieved.
    ''' </summary>
    Private Shared dataRCA660(100) As String

    Private _MyLinkNode As LinkNode

    ''' <summary>
    ''' Shared highlight state. The PinkChanged event, Ctrl+H and the auto-highlight setting in
    ''' GetRequiredFields all write to it.
    ''' </summary>
    Private Shared _PinkON As Boolean

    Private _ReportMessage As String
    Private _StatusMessage As String
    Private _DEFAULTDESC As String = "STRS History Report (RCA660)"

    ''' <summary>
    ''' Runs once for the type, so a single PinkChanged subscription updates the shared flag for
    ''' every open instance.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    Friend Property ReportSelection() As String

        Get
            ' Load compares against the raw field and the other handlers use this getter. Because
            ' the setter already upper-cases, both see the same value, e.g. "rca660" is stored and
            ' read as "RCA660".
            Return _ReportSelection.ToUpper()

        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper()
        End Set
    End Property

    Private Sub frmRCA660_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Passes an empty description and True on close, where Load passes the description and
        ' False.
        WindowMenu_Add(Me, "", True)
    End Sub
    Private Sub frmRCA660_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        SetUpStatusStrips()

        Icon = GetTELTANORIcon("icoCONTACT24")
        tlStrpBttnSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"
        tlStrpBttnRetrieve.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"
        tlStrpBttnClear.Image = GetTELTANORIcon("icoERASE24").ToBitmap
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"
        tlStrpBttnSubmit.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"
        tlStrpBttnPrtScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"
        tlStrpBttnClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        ' Only "RCA660" is handled. Any other selection leaves the control off the form and keeps
        ' the default size and title.
        Select Case _ReportSelection
            Case "RCA660"
                With RCA660
                    .Left = 40
                    .Top = 80
                End With
                Me.Visible = False


                Me.Controls.Add(RCA660)
                With ucRCA660.MySize

                    ' The size comes from the shared ucRCA660.MySize plus a fixed margin. For
                    ' example, a 600x400 control gives a 700x570 form.
                    Me.Size = New Drawing.Size(.Width + 100, .Height + 170)
                End With

                SetFormTitle("STRS History Report (RCA660)")
                GetRequiredFields()
        End Select

        ' Sets the Recent Jobs menu item's state at load; the File menu and Submit refresh it
        ' again later.
        SetJobHistoryMenuState(tsmRecentJobs)

        WindowMenu_Add(Me, Description(), False)


    End Sub

    Private Sub frmRCA660_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Caption errors are swallowed so that painting can never throw from here.
        Try
            SetupFormCaption(Me, Description(), GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmRCA660_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()

    End Sub

    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+H flips the shared flag and then applies the matching highlight state to this
        ' form's registered fields.
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If

        End If
    End Sub

    Private Sub GetRequiredFields()
        ' The fields are registered with the highlighter before any highlight call, and the
        ' starting state comes from the auto-highlight setting, overriding any earlier toggle.
        Dim fields As Control() = RCA660.GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, fields)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub

    Public Shared Sub LoadSelection(selectTree As String)
        ' Writes through _RCA660form rather than this instance. Because the backing field is
        ' shared, the selection applies to every instance.
        _RCA660form.ReportSelection = selectTree


    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        ' _SSManager is created in Load by SetUpStatusStrips, so this works only after the form
        ' has loaded.
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()

    End Sub
    Private Sub Submit()
        Dim inputString As String = ""
        ' Clears the script buffer, its entry count and the job-script text box, so lines from an
        ' earlier job never mix with this one.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA660"
                ' A failed check leaves before any handler is attached or any command is sent.
                ' CheckRCA660 has already shown its message.
                If Not CheckRCA660() Then
                    Exit Sub
                End If
                DisplayMsg("")
                ' inputString starts empty, is passed to ucRCA660.Send, and is then used below as
                ' the payload of the server command.
                ucRCA660.Send(inputString)
        End Select

        ' The defaults equal the RCA660 values. For any other selection, Submit skips validation
        ' and still sends these codes with an empty payload.
        Dim reportCmd As String = "03"
        Dim reportOption As String = "01"

        Select Case _ReportSelection
            Case "RCA660"
                reportCmd = "03"
                reportOption = "01"
        End Select


        ' Prepares the shared callback object for this form. It is given a name, the consumer
        ' form, no caching and an empty record set before the request goes out.
        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()
        ' Set before sending, so that the wait loop below runs until a reply arrives or the
        ' request times out.
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        __LastJobTime = Now()
        __LastLinkNodeText = Description()

        ' Removing each handler before adding it leaves exactly one subscription, even if an
        ' earlier submit left one attached. RemoveHandler on a handler that is not attached does
        ' nothing.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")
        ' Send the command to the server

        _SocketProxyJobMenu.SendCommand(New TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, reportCmd, reportOption, "00", "Y", inputString))


        ' Wait until server responds or timeout occurs
        Dim dtStart As Date = Now

        ' Busy-waits while pumping the message loop. Callbacks and clicks are still handled during
        ' the wait, and after 120 seconds HandleTimeout clears both flags so the loop ends on its
        ' next check.
        Dim intSecondsElapsed As TimeSpan = Now - dtStart
        While _IsSearching
            Application.DoEvents()
            intSecondsElapsed = Now - dtStart
            If intSecondsElapsed.TotalSeconds >= 2 * 60 Then
                ' Timeout occurred
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While

        ' Wait until processing of the job message has completed
        Do While _IsProcessing

            ' This second wait has no time limit. It ends only when ProcessReport or HandleTimeout
            ' clears _IsProcessing.
            Application.DoEvents()
        Loop


        ' Display message in the report message property
        If _ReportMessage <> "" Then

            ' The status text always goes to the bar. The message box type depends on the prefix:
            ' "Error" shows a critical box, "Job launched: " an information box, and any other
            ' text shows no box.
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")

            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If

        End If

        ' The handlers are detached at the end, so later messages on the shared callback no longer
        ' reach this form.
        CheckJobComplete()
        SetJobHistoryMenuState(tsmRecentJobs)
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout


    End Sub


    ''' <summary>
    ''' Each period is read as YYMM, and non-numeric input, including blank, counts as not entered.
    ''' Month 13 is accepted but builds no date. For example, "2403" gives year getFullYear("24"),
    ''' month 3 and the date March 1. Both periods must be entered or both left out, and To must not
    ''' come before From. Each failure shows a message, tries to focus a field, and returns False.
    ''' </summary>
    Private Function CheckRCA660() As Boolean

        Dim blCheckRCA660 As Boolean = True

        Dim intReportingPeriodFromYear As Integer
        Dim intReportingPeriodToYear As Integer
        Dim intReportingPeriodFromMonth As Integer
        Dim intReportingPeriodToMonth As Integer
        Dim FromMonthSet, ToMonthSet As Boolean
        Dim reportFromDateTimeField, reportToDateTimeField As New Date
        With RCA660


            Dim sngRepPerFromNum As String = Trim(.qtbReportingPeriodFrom.Text)

            If IsNumeric(sngRepPerFromNum) = True Then
                ' The value is brought to four characters before slicing, so characters 0-1 become
                ' the year and 2-3 the month. A failed parse leaves 0, which then fails the month
                ' range check.
                sngRepPerFromNum = GetFixedLengthString(sngRepPerFromNum, 4, "0"c, False)
                Integer.TryParse(sngRepPerFromNum.Substring(0, 2), intReportingPeriodFromYear)
                Integer.TryParse(sngRepPerFromNum.Substring(2, 2), intReportingPeriodFromMonth)
                intReportingPeriodFromYear = getFullYear(intReportingPeriodFromYear.ToString)

                ' Month 0 or 14 and above are rejected here, before any Date is built, so New Date
                ' below never receives a month outside 1-12.
                If intReportingPeriodFromMonth < 1 Or intReportingPeriodFromMonth > 13 Then

                    DisplayMsg("Reporting Period From month should be 1 to 13.")
                    Try
                        .qtbReportingPeriodFrom.Focus()
                    Catch
                    End Try
                    blCheckRCA660 = False
                    Exit Function
                End If
                FromMonthSet = True
                If intReportingPeriodFromMonth <> 13 Then
                    reportFromDateTimeField = New Date(intReportingPeriodFromYear, intReportingPeriodFromMonth, 1)
                End If
            End If


            Dim sngRepPerToNum As String = Trim(.qtbReportingPeriodTo.Text)

            If IsNumeric(sngRepPerToNum) = True Then
                sngRepPerToNum = GetFixedLengthString(sngRepPerToNum, 4, "0"c, False)
                Integer.TryParse(sngRepPerToNum.Substring(0, 2), intReportingPeriodToYear)
                Integer.TryParse(sngRepPerToNum.Substring(2, 2), intReportingPeriodToMonth)
                intReportingPeriodToYear = getFullYear(intReportingPeriodToYear.ToString)

                If intReportingPeriodToMonth < 1 Or intReportingPeriodToMonth > 13 Then

                    DisplayMsg("Reporting Period To month should be 1 to 13.")
                    Try
                        .qtbReportingPeriodTo.Focus()
                    Catch
                    End Try
                    blCheckRCA660 = False
                    Exit Function
                End If
                ToMonthSet = True
                If intReportingPeriodToMonth <> 13 Then
                    reportToDateTimeField = New Date(intReportingPeriodToYear, intReportingPeriodToMonth, 1)
                End If
            End If
            ' Exactly one period entered is an error. A non-numeric entry counts as not entered
            ' here.
            If (FromMonthSet And Not ToMonthSet) Or (ToMonthSet And Not FromMonthSet) Then
                DisplayMsg("Reporting Period From and To must both be entered or both be blank.")
                Try
                    .qtbReportingPeriodTo.Focus()
                Catch
                End Try
                blCheckRCA660 = False
            ElseIf FromMonthSet And ToMonthSet Then
                ' When either month is 13, only the years are compared. The one exception is the
                ' same year with From 13 and To not 13, which is rejected. For example, From 2413
                ' To 2405 fails, From 2405 To 2413 passes, and From 2313 To 2401 passes.
                If intReportingPeriodToMonth = 13 OrElse intReportingPeriodFromMonth = 13 Then
                    If (intReportingPeriodFromYear = intReportingPeriodToYear) AndAlso (intReportingPeriodFromMonth = 13) AndAlso intReportingPeriodToMonth <> 13 Then
                        DisplayMsg("Reporting Period To must not be earlier than From.")
                        Try
                            .qtbReportingPeriodTo.Focus()
                        Catch
                        End Try
                        blCheckRCA660 = False
                        Exit Function
                    End If
                    If intReportingPeriodFromYear <= intReportingPeriodToYear Then
                        Return blCheckRCA660
                    End If

                    DisplayMsg("Reporting Period To must not be earlier than From.")
                    Try
                        .qtbReportingPeriodTo.Focus()
                    Catch
                    End Try

                    blCheckRCA660 = False


                Else
                    ' Both periods hold real months, so their first-of-month dates are compared.
                    ' Equal periods pass, and From 2405 To 2403 fails.
                    If reportFromDateTimeField > reportToDateTimeField Then
                        DisplayMsg("Reporting Period To must not be earlier than From.")
                        Try
                            .qtbReportingPeriodTo.Focus()
                        Catch
                        End Try

                        blCheckRCA660 = False

                    End If

                End If
            End If


        End With

        Return blCheckRCA660
    End Function

    ''' <summary>
    ''' This is called by the wait loop with Nothing and by the server-timeout event. Clearing both
    ''' flags ends both wait loops in Submit.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        ' Detach the event handlers, if they exist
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

    ''' <summary>
    ''' Any reply ends Submit's first wait and marks processing as busy. _IsProcessing is cleared
    ''' only by an error (command 01/01 status 02 or 03, or a blank job number in 03/00), by a 03/01
    ''' reply whose status is neither 01 nor 02, or by HandleTimeout. The job-number reply and
    ''' script chunks leave it set.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        _IsProcessing = True
        _IsSearching = False

        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00", "01"

                            Case "02", "03"
                                ' The error text carries the reply's command, option and status
                                ' concatenated, so the code can be seen in the message box.
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand,
                                  AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub

                        End Select
                End Select
            Case "03"
                Select Case MH.strOption
                    Case "00"
                        ' Received the job number: Prepare for the status
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False

                        Else


                            ' Only the first four characters are checked for blank, but the job
                            ' number is the first ten trimmed. For example, "0012345678REST" gives
                            ' "0012345678".
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim


                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If

                        ' Set for both outcomes of the job-number reply, whether it is blank or
                        ' not.
                        booServerResponse = True

                    Case "01"
                        Select Case MH.strStatus
                            Case "01"
                            Case "02"
                                Dim holdString As String
                                Dim totalGroups As Double
                                Dim intGrpNo As Double
                                Dim lineLength As Integer
                                ' MPE server data comes in 72-character lines and everything else
                                ' in 128. The sender must be a TELTANORSocketProxy, or the CType
                                ' throws.
                                If CType(sender, TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy).ServerDataType = "MPE" Then
                                    lineLength = 72
                                Else
                                    lineLength = 128
                                End If
                                ' This is rounded-up division. For example, 300 characters at 128
                                ' per line give 2 full lines plus a 44-character remainder, which
                                ' makes 3 groups; at 72 per line they give 5.
                                totalGroups = strInfo.Length \ lineLength
                                If strInfo.Length Mod lineLength <> 0 Then totalGroups = totalGroups + 1

                                ' Grows the buffer while keeping earlier chunks. The upper bound
                                ' leaves one spare slot past the last line written, which the next
                                ' chunk overwrites. For example, 3 groups from 0 entries write
                                ' indexes 0-2 and leave slot 3 empty.
                                ReDim Preserve holdJobScript(totalGroups + intJobScriptEntries)

                                For intGrpNo = 1 To totalGroups

                                    ' Mid is 1-based, so group n starts at character
                                    ' 1+(n-1)*lineLength, and the last group may be shorter than
                                    ' lineLength.
                                    holdString = getJobScriptLine(Mid(strInfo, 1 + (intGrpNo - 1) * lineLength, lineLength))
                                    holdJobScript(intGrpNo - 1 + intJobScriptEntries) = holdString
                                Next
                                intJobScriptEntries = intJobScriptEntries + totalGroups

                            Case Else
                                ' Fix problem with screen not being restored to last RunLoginScreen
                                ' if user interrupted search and tries to start app again

                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub

                        End Select

                End Select

        End Select

    End Sub

    Private Function getJobScriptLine(s1 As String) As String
        getJobScriptLine = ""
        ' The chunk must be "PACT" once trimmed. It gets a " !" prefix and no newline, so
        ' the next line continues on the same row. Every other line starts with a space and ends
        ' with a newline.
        If s1.Trim = "PACT" Then
            getJobScriptLine = getJobScriptLine + " !" + s1.Trim
        Else
            getJobScriptLine = getJobScriptLine + " " + s1.Trim + Environment.NewLine
        End If


    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Dim strFormName As String = ReportSelection

        Select Case strFormName
            Case "RCA660"
                ' Clears the input control's fields. Nothing is cleared for any other selection.
                RCA660.ClearField()


        End Select


    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click


        ' The toolbar button and the Print Screen menu item make the same PrintForm call.
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Dim strFormName As String = ReportSelection

        Select Case strFormName
            Case "RCA660"
                SaveRCA660()

        End Select
    End Sub
    Private Sub SaveRCA660()
        Const numberOfItems As Integer = 100
        ' Holds slots 0-100, of which only 0-21 are filled. The rest stay Nothing. The slot order
        ' must match RetrieveRCA660 exactly, or retrieved values land in the wrong fields.
        Dim s(numberOfItems) As String
        With RCA660
            s(0) = Trim(.qtxtReportName.Text)
            ' Only the first character of the sort and status text is stored. An empty combo
            ' stores an empty value.
            s(1) = Strings.Left(.qcboSortBy.Text, 1)
            ' The district text is stored untrimmed, while RetrieveRCA660 trims it before
            ' selecting.
            s(2) = .qcbDistricts.Text
            s(3) = Trim(.qtbReportingPeriodFrom.Text)
            s(4) = Trim(.qtbReportingPeriodTo.Text)
            s(5) = Strings.Left(.qcbStatus.Text, 1)
            s(6) = Trim(.qtbSTRSMembershipCode1.Text)
            s(7) = Trim(.qtbSTRSMembershipCode2.Text)
            s(8) = Trim(.qtbSTRSMembershipCode3.Text)
            s(9) = Trim(.qtbSTRSMembershipCode4.Text)
            s(10) = Trim(.qtbSTRSMembershipCode5.Text)
            s(11) = Trim(.qtbSTRSAccountCode1.Text)
            s(12) = Trim(.qtbSTRSAccountCode2.Text)
            s(13) = Trim(.qtbSTRSAccountCode3.Text)
            s(14) = Trim(.qtbSTRSAccountCode4.Text)
            s(15) = Trim(.qtbSTRSAccountCode5.Text)
            s(16) = Trim(.mskSSN1.Text)
            s(17) = Trim(.mskSSN2.Text)
            s(18) = Trim(.mskSSN3.Text)
            s(19) = Trim(.mskSSN4.Text)
            s(20) = Trim(.mskSSN5.Text)
            ' The checkbox is stored through BooleanToHPYesNo and read back with HPYesNoToBoolean.
            s(21) = BooleanToHPYesNo(.qchkEmpNewPage.Checked)

        End With
        ' SaveData stores the array under the MasterFileID of _RCA660form's link node, not this
        ' instance's.
        SaveData(s)


    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Dim strFormName As String = ReportSelection

        Select Case strFormName
            Case "RCA660"
                RetrieveRCA660()
                Me.BringToFront()
        End Select


    End Sub
    Private Sub RetrieveRCA660()
        Dim s() As String = RetrieveData()
        ' A missing or empty preset, or one whose first slot is Nothing, leaves the fields
        ' unchanged. Otherwise at least 22 slots are read, as SaveRCA660 writes them.
        If s Is Nothing OrElse s.Length = 0 OrElse s(0) Is Nothing Then Return
        With RCA660
            .qtxtReportName.Text = Trim(s(0))
            ' For sort and status, the stored value is the single leading character that
            ' SaveRCA660 kept.
            SelectItemByString(.qcboSortBy, Trim(s(1)), True, True, -1, -1)
            SelectItemByString(.qcbDistricts, Trim(s(2)), True, True, -1, -1)
            .qtbReportingPeriodFrom.Text = Trim(s(3))
            .qtbReportingPeriodTo.Text = Trim(s(4))
            SelectItemByString(.qcbStatus, Trim(s(5)), True, True, -1, -1)
            .qtbSTRSMembershipCode1.Text = Trim(s(6))
            .qtbSTRSMembershipCode2.Text = Trim(s(7))
            .qtbSTRSMembershipCode3.Text = Trim(s(8))
            .qtbSTRSMembershipCode4.Text = Trim(s(9))
            .qtbSTRSMembershipCode5.Text = Trim(s(10))
            .qtbSTRSAccountCode1.Text = Trim(s(11))
            .qtbSTRSAccountCode2.Text = Trim(s(12))
            .qtbSTRSAccountCode3.Text = Trim(s(13))
            .qtbSTRSAccountCode4.Text = Trim(s(14))
            .qtbSTRSAccountCode5.Text = Trim(s(15))
            .mskSSN1.Text = Trim(s(16))
            .mskSSN2.Text = Trim(s(17))
            .mskSSN3.Text = Trim(s(18))
            .mskSSN4.Text = Trim(s(19))
            .mskSSN5.Text = Trim(s(20))
            .qchkEmpNewPage.Checked = HPYesNoToBoolean(Trim(s(21)))
        End With

    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()

    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Dim strFormName As String = ReportSelection

        Select Case strFormName
            Case "RCA660"
                SaveRCA660()

        End Select

    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Dim strFormName As String = ReportSelection

        Select Case strFormName
            Case "RCA660"
                RCA660.ClearField()

        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()

    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm
                ' The lines are joined with no separator, because getJobScriptLine already adds
                ' the leading space and newline. A "PACT" line has no newline, so it joins the
                ' next line. Any failure while showing the text is swallowed.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With

        Catch ex As Exception
        End Try

    End Sub
    Private Sub SetUpStatusStrips()
        ' Load calls this first, so the status bar exists before any message is displayed.
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True,
            True, True, TELTANOREnumerations.TELTANORStatusStripMode.MessageBar,
        TELTANOREnumerations.DATA_FORM_MODE.ADD_REC)
    End Sub

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


    End Sub
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        ' Determine if the sValue is filled in
        BlankStringValue = False
        ' RTrim removes only trailing spaces, so Nothing, "" and "   " count as blank, while " x"
        ' does not.
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If
        Return BlankStringValue

    End Function
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim strName As String
        strName = strTitle
        Dim strTELTANOROasis As String = "TELTANOR/OASIS"
        Dim strUser As String = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)
        ' The padding is half of what remains of a 120-character width. For example, a
        ' 28-character title, the 14-character suffix and a 30-character user part leave 48, which
        ' gives 24 spaces in each gap. If the total is over 120 the count goes negative, the loop
        ' does not run, and there is no padding.
        Dim intLp As Long = 120 - (Len(strName) + Len(strTELTANOROasis) + Len(strUser))
        intLp = intLp \ 2
        Dim sngS As String = ""
        Dim lngI As Long
        For lngI = 1 To intLp
            sngS = sngS & " "
        Next lngI
        Me.Text = strName & sngS & strUser & sngS & strTELTANOROasis

    End Sub

    Public Shared Sub SaveData(ByVal x() As String)
        Select Case _RCA660form.ReportSelection
            Case "RCA660"
                ' Keeps the array as the last preset and then persists it. Any other selection
                ' saves nothing.
                dataRCA660 = x
                SaveUserPreset(_RCA660form.MyLinkNode.MasterFileID, dataRCA660)

        End Select
    End Sub

    Public Shared Function RetrieveData() As String()
        Select Case _RCA660form.ReportSelection

            Case "RCA660"
                ' Any other selection returns Nothing, which RetrieveRCA660 treats as no preset.
                dataRCA660 = GetUserPreset(_RCA660form.MyLinkNode.MasterFileID)
                Return dataRCA660
        End Select

        Return Nothing
    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' Refreshes the Recent Jobs item each time the File menu opens, so its state reflects jobs
        ' launched since the form loaded.
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub
    ''' <summary>
    ''' The trimmed link-node description is used for the window menu, the caption and the last-job
    ''' text. The fixed default is used until a node is assigned.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Strings.Trim(_MyLinkNode.Description)
        End If

    End Function

End Class
