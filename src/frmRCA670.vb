' Collects the parameters for the RCA670 history report through an embedded ucRCA670 control,
' checks them, and launches the report as a server job through a socket proxy. Submit attaches
' ProcessReport and HandleTimeout to _SCBJobMenu and sends the command. It then pumps the message
' loop while the shared flags _IsSearching and _IsProcessing stay True. Those two handlers clear
' the flags and fill the status and report messages that Submit shows once the loops end. Job
' script records that arrive are gathered in the shared holdJobScript array for the job script
' viewer. Save and Retrieve keep the control values as a user preset keyed by the link node's
' MasterFileID.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
Imports TELTANORTools

Public Class frmRCA670

    ''' <summary>
    ''' Set True just before the request is sent. ProcessReport or HandleTimeout sets it False,
    ''' which ends Submit's first wait loop.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Set True by ProcessReport on every reply. It is cleared on the final script record, on a
    ''' launch error or by HandleTimeout, and Submit's second wait loop runs until then.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    ''' <summary>
    ''' This single control instance is placed on the form in Load and read by the validation, save,
    ''' retrieve and clear code.
    ''' </summary>
    Friend RCA670 As New ucRCA670
    ''' <summary>
    ''' Shared, so LoadSelection, SaveData and RetrieveData all see the same selection as this
    ''' instance. It is stored upper-cased, and every Select Case compares it with "RCA670".
    ''' </summary>
    Private Shared _ReportSelection As String

    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    Friend errorMsg As String
    ''' <summary>
    ''' Shared job script buffer. Submit resets it to two empty slots, ProcessReport grows it with
    ''' ReDim Preserve, and the viewer joins its contents.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Number of holdJobScript slots filled for the current job. The next batch of records is
    ''' written starting at this index.
    ''' </summary>
    Private intJobScriptEntries As Integer

    Friend ReportName As String = ""

    ''' <summary>
    ''' Holds the last preset array that was saved or retrieved. SaveData replaces it with the
    ''' caller's array instead of copying values into it.
    ''' </summary>
    Private Shared dataRCA670(100) As String
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared required-field highlight flag. Ctrl+H, GetRequiredFields and the highlighter's
    ''' PinkChanged event all write it.
    ''' </summary>
    Private Shared _PinkON As Boolean

    'Used for displaying messages to the user
    Private _ReportMessage, _StatusMessage As String
    ''' <summary>
    ''' Wired to RequiredFieldsHighlighter.PinkChanged in the shared constructor, so a change made
    ''' elsewhere also updates this flag.
    ''' </summary>
    Private Shared Sub HandlePinkModeChange(ppinkOn As Boolean)
        _PinkON = ppinkOn
    End Sub

    'Creates a link between the form and the menu item
    'so that the form can update the menu item with the job status
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    ''' <summary>
    ''' Both the getter and the setter upper-case the value, so "rca670" passed to LoadSelection
    ''' still matches the "RCA670" cases.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal Value As String)
            _ReportSelection = Value.ToUpper
        End Set
    End Property
    ''' <summary>
    ''' Calls the same WindowMenu_Add helper as Load, but with an empty caption and True, where Load
    ''' passes the description and False.
    ''' </summary>
    Private Sub frmRCA670_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        modGlobal.WindowMenu_Add(Me, "", True)
    End Sub

    ''' <summary>
    ''' SetUpStatusStrips must run first because DisplayMsg writes through _SSManager. The control
    ''' layout happens only when the selection is "RCA670".
    ''' </summary>
    Private Sub frmRCA670_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetUpStatusStrips()
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        tlStrpBttnSave.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"
        tlStrpBttnRetrieve.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"
        tlStrpBttnClear.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"

        tlStrpBttnSubmit.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"
        tlStrpBttnPrtScreen.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"
        tlStrpBttnClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        SetupMenuAndButton(Me.tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(Me.ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)
        Select Case _ReportSelection
            Case "RCA670"
                With RCA670
                    .Left = 40
                    .Top = 80
                    Me.Visible = False
                    Me.Controls.Add(RCA670)
                    Dim nSize As Size
                    nSize = ucRCA670.MySize
                    ' The form is sized to the control plus a margin. For example, a 600x400
                    ' control gives a 700x570 form. The control itself sits at (40, 80).
                    Me.Size = New Size(nSize.Width + 100, nSize.Height + 170)
                    SetFormTitle("PERS History Report (" & "RCA670" & ")")
                    ' Runs after the control is added, so the required fields it registers already
                    ' belong to this form.
                    GetRequiredFields()
                End With


        End Select

        SetJobHistoryMenuState(tsmRecentJobs)
        ' Description falls back to _DEFAULTDESC when no link node has been assigned yet.
        WindowMenu_Add(Me, Description(), False)
    End Sub

    Private Sub frmRCA670_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Try
            ' The caption is rebuilt on every paint. Any exception is swallowed so that painting
            ' still finishes.
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Description(), modGlobal.GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmRCA670_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.BringToFront()
    End Sub

    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

        ' Ctrl+H flips the shared flag and applies the new state to this form's registered
        ' required fields.
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Registers the form as having required fields
    ''' </summary>
    Private Sub GetRequiredFields()

        ' The form is registered first and then set to the user's auto-highlight setting. This
        ' overrides any earlier Ctrl+H toggle.
        Dim RequiredFields() As Control = RCA670.GetRequiredFields()

        RequiredFieldsHighlighter.RegisterForm(Me, RequiredFields)

        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If

    End Sub


    Shared Sub New()
        ' A shared constructor runs once for the type, so this handler is attached once however
        ' many forms are created.
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Public Shared Sub LoadSelection(ByVal selectTree As String)
        ' Writes through the form instance held in _RCA670form, but the value lands in the shared
        ' _ReportSelection field.
        _RCA670form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        ' Depends on SetUpStatusStrips having created _SSManager during Load.
        _SSManager.setStatusMessage(msg)
    End Sub


    'Submit button clicked. Execute report
    'The tree selection is combined 
    Private Sub tlStrpBttnSubmit_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub
    ''' <summary>
    ''' Steps in order: reset the script buffer, validate, build the payload, attach handlers, send,
    ''' wait for the replies, report the outcome, then detach the handlers.
    ''' </summary>
    Private Sub Submit()

        'Setup job request information and send it to server
        Dim strJobPref As String = ""

        ' Clearing the buffer and the viewer text before each launch means the script viewer shows
        ' only the latest job.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA670"
                ' A failed check leaves the form without sending anything. The validation message
                ' is already on the status bar at that point.
                If CheckRCA670() = False Then Exit Sub
                DisplayMsg("")
                ' strJobPref starts empty and is the payload of the server command sent below.
                ucRCA670.Send(strJobPref)
            Case Else

        End Select
        ' Both values default to "03" and "01", and the RCA670 case sets the same values again.
        ' Any selection therefore sends this mapper and action.
        Dim mapper As String = "03"
        Dim action As String = "01"

        Select Case _ReportSelection
            Case "RCA670"
                mapper = "03"
                action = "01"

        End Select
        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        ' Caching is turned off and earlier records are reset, so replies from a previous job are
        ' not processed again.
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        'Set these to prevent multiple job launches
        'the values will be updated when the report finishes running
        __LastJobTime = Now
        __LastLinkNodeText = Description()

        ' The handler is removed before it is added so that repeated submits never attach it
        ' twice. A double attachment would run ProcessReport twice for each reply.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        'Handle the event to notify the user that the server connection has timed out
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout


        DisplayMsg("Sending Request ...")

        _SocketProxyJobMenu.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, mapper, action, "00", "Y", strJobPref))

        'set the start time

        Dim dtStart, dtEnd As DateTime
        ' Both times start equal. Each pass of the loop measures the elapsed time from dtStart.
        dtStart = Now
        dtEnd = Now

        Dim tspan As TimeSpan = dtEnd - dtStart

        While _IsSearching
            ' DoEvents lets queued messages, including this form's events, run while the method
            ' waits here.
            Application.DoEvents()

            'Determine the end time; if two minutes has passed then cancel the request 
            dtEnd = Now
            tspan = (dtEnd - dtStart)
            ' For example, if the request starts at 10:00:00, the pass at 10:02:00 reaches 120
            ' seconds. HandleTimeout then clears both flags, so this loop and the next one exit.
            If tspan.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While

        ' This loop has no time limit. It ends only when ProcessReport or HandleTimeout clears
        ' _IsProcessing.
        While (_IsProcessing)
            Application.DoEvents()
        End While

        ' A message starting "Error" opens a critical box and one starting "Job launched: " opens
        ' an information box. Any other non-empty message appears only on the status bar.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, vbCritical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, vbInformation, "Launch Job")
            End If

        End If
        CheckJobComplete()
        'Update the job history menus
        SetJobHistoryMenuState(tsmRecentJobs)
        ' The handlers are detached after every submit, so replies arriving later do not reach
        ' this form.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
    End Sub

    ''' <summary>
    ''' Each period field is read as YYMM. For example, "2403" gives year text "24" and month 3,
    ''' expanded by getFullYear to the first of that month. Blank or non-numeric text counts as not
    ''' entered.
    ''' </summary>
    Private Function CheckRCA670() As Boolean
        Dim ok As Boolean = True
        Dim todateyr, fromdateyr As Integer
        Dim todatemon, fromdatemon As Integer
        Dim fromyear, toyear As Integer

        Dim period_from_specified, period_to_specified As Boolean
        Dim fromdate, todate As DateTime


        With RCA670

            Dim s As String = Trim(.qtbReportingPeriodFrom.Text)
            If IsNumeric(s) Then
                ' Numeric text is padded to four characters with '0' before the year and month
                ' digits are split.
                s = GetFixedLengthString(s, 4, "0"c, False)
                Integer.TryParse(s.Substring(0, 2), fromdateyr)
                Integer.TryParse(s.Substring(2, 2), fromdatemon)
                fromyear = getFullYear(fromdateyr.ToString)
                ' A month outside 1 to 12 stops the check at once, and only this message is shown.
                If fromdatemon < 1 OrElse fromdatemon > 12 Then
                    DisplayMsg("Reporting Period From month should be 1 to 12.")
                    Try
                        .qtbReportingPeriodFrom.Focus()
                    Catch ex As Exception

                    End Try
                    ok = False
                    GoTo exitHere
                Else
                    period_from_specified = True
                    fromdate = New DateTime(fromyear, fromdatemon, 1)
                End If
            End If

            s = Trim(.qtbReportingPeriodTo.Text)
            If IsNumeric(s) Then
                s = GetFixedLengthString(s, 4, "0"c, False)
                Integer.TryParse(s.Substring(0, 2), todateyr)
                Integer.TryParse(s.Substring(2, 2), todatemon)
                toyear = getFullYear(todateyr.ToString)
                If todatemon < 1 OrElse todatemon > 12 Then
                    DisplayMsg("Reporting Period To month should be 1 to 12.")
                    Try
                        .qtbReportingPeriodTo.Focus()
                    Catch ex As Exception

                    End Try
                    ok = False
                    GoTo exitHere
                Else
                    period_to_specified = True
                    todate = New DateTime(toyear, todatemon, 1)
                End If
            End If

            ' And binds tighter than OrElse, so this condition is True when exactly one of the two
            ' periods was entered.
            If period_from_specified And Not period_to_specified OrElse
                period_to_specified And Not period_from_specified Then 'Error reporting period from or to

                DisplayMsg("Reporting Period From and To must both be entered or both be blank.")

                Try
                    .qtbReportingPeriodTo.Focus()
                Catch ex As Exception

                End Try
                ok = False
            ElseIf period_from_specified And period_to_specified AndAlso fromdate > todate Then
                DisplayMsg("Reporting Period To must not be earlier than From.")
                Try
                    .qtbReportingPeriodTo.Focus()
                Catch ex As Exception

                End Try
                ok = False
            Else
                ' all is well
            End If

        End With
' Reached by falling through the checks or by GoTo after a bad month. Either way, ok carries the
' result.
exitHere:
        Return ok
    End Function


    ''' <summary>
    ''' Also called directly by Submit, with Nothing, when 120 seconds have passed. Each handler
    ''' removal is wrapped in Try, and clearing both flags ends both of Submit's wait loops.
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



    ''' <summary>
    ''' Any reply first moves Submit from its first wait loop to its second. The reply is then
    ''' dispatched on the command, option and status codes in the message header.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        Dim linen As String
        Dim i As Double
        Dim origRecLength As Integer    'Added to keep track of original output record length
        Dim numEntriesUsed As Double

        _IsProcessing = True
        _IsSearching = False

        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        'File open error 
                        'The variable is used to stop looking for data
                        Select Case MH.strStatus
                            ' Statuses "00" and "01" do nothing here, so _IsProcessing stays True
                            ' and the wait continues.
                            Case "00", "01"
                            Case "02", "03"
                                ' The error code joins the three header codes, for example "01" &
                                ' "01" & "02" gives "010102".
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select

                End Select
            Case "03"
                '**** GET THE RIGHT MAPPER **** 
                Select Case MH.strOption

                    Case "00"

                        'If Form View received an error accept it, issue message, and quit accepting data
                        'Otherwise set the jobnumber label with the incoming number

                        'You are getting a record in the command "00" option.  Now determine status.

                        If TELTANORSystem.TELTANORNetBase.CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim

                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If
                        booServerResponse = True

                    Case "01"

                        Select Case MH.strStatus
                            Case "01"
                            Case "02"

                                ' Records are 72 characters when the proxy's ServerDataType is
                                ' "MPE" and 128 otherwise. A 200-character reply at 72 gives 2
                                ' full records plus 1 partial record, 3 in all, with the last
                                ' holding 56 characters.
                                If CType(sender, TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy).ServerDataType = "MPE" Then
                                    origRecLength = 72
                                Else
                                    origRecLength = 128
                                End If

                                numEntriesUsed = strInfo.Length \ origRecLength
                                If strInfo.Length Mod origRecLength <> 0 Then
                                    numEntriesUsed += 1
                                End If

                                ' The new upper bound equals the total count, so the array always
                                ' keeps one empty slot past the last line.
                                ReDim Preserve holdJobScript(numEntriesUsed + intJobScriptEntries)

                                For i = 1 To numEntriesUsed
                                    ' Mid is 1-based, so record i starts at character
                                    ' (i-1)*length+1. For example, the third 72-character record
                                    ' starts at 145.
                                    linen = getJobScriptLine(Mid(strInfo, (1 + ((i - 1) * origRecLength)), origRecLength))
                                    holdJobScript(i - 1 + intJobScriptEntries) = linen

                                Next

                                intJobScriptEntries = intJobScriptEntries + numEntriesUsed

                            ' Any other status marks the last script record, so the handlers are
                            ' detached and Submit's second loop ends.
                            Case Else

                                'Screen recieve complete. Last mapper to send.
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Because the viewer joins lines with no separator, the " !PACT" line runs straight into the
    ''' next record on the same line.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim sb_templine As String = "" 'setting this so the object value I return is distinct from the one I populate.

        ' A record equal to "PACT" once trimmed gets a " !" prefix and no line break. Every other record gets a
        ' leading space and its own newline.
        If s1.Trim = "PACT" Then
            sb_templine = sb_templine & " !" & s1.Trim
        Else
            sb_templine = sb_templine & " " & s1.Trim & Environment.NewLine
        End If

        Return sb_templine
    End Function

    'Clears the screen contents
    Private Sub tlStrpBttnClear_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClear.Click
        ' Only the RCA670 selection has fields to clear. Other selections do nothing.
        Select Case ReportSelection
            Case "RCA670"
                RCA670.ClearField()
            Case Else

        End Select
    End Sub

    'Print screen
    Private Sub tlStrpBttnPrtScreen_Click(sender As Object, e As EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    'Saves currnet tree settings (to database)

    Private Sub tlStrpBttnSave_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA670"
                SaveRCA670()
            Case Else

        End Select
    End Sub
    ''' <summary>
    ''' The slot layout 0 to 13 must match RetrieveRCA670 index for index. The array has 101 slots,
    ''' and those past 13 stay Nothing.
    ''' </summary>
    Private Sub SaveRCA670()
        Dim s(100) As String

        With RCA670
            s(0) = Trim(.qtxtReportName.Text)
            ' Only the first character of the sort choice is saved. Empty text saves an
            ' empty value.
            s(1) = Strings.Left(.qcboSortBy.Text, 1)
            s(2) = .qcbDistricts.Text
            s(3) = Trim(.qtbReportingPeriodFrom.Text)
            s(4) = Trim(.qtbReportingPeriodTo.Text)
            ' As with the sort choice, only the first character of the status combo is
            ' kept.
            s(5) = Strings.Left(.qcbStatus.Text, 1)
            s(6) = Trim(.qcbPERSCoverageCode.Text)
            s(7) = Trim(.qcbPERSWorkSchedule.Text)
            s(8) = Trim(.mskSSN1.Text)
            s(9) = Trim(.mskSSN2.Text)
            s(10) = Trim(.mskSSN3.Text)
            s(11) = Trim(.mskSSN4.Text)
            s(12) = Trim(.mskSSN5.Text)
            ' The checkbox is stored as an HP yes/no value and turned back into a Boolean by
            ' HPYesNoToBoolean on retrieve.
            s(13) = BooleanToHPYesNo(.qchkEmpNewPage.Checked)


        End With

        ' SaveData stores the whole array under the link node's MasterFileID.
        SaveData(s)

    End Sub
    'Retrieves save tree settings from database and resents the value
    'of each node to the saved values
    Private Sub tlStrpBttnRetrieve_Click(sender As Object, e As EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA670"
                RetrieveRCA670()
                Me.BringToFront()

            Case Else

        End Select
    End Sub

    Private Sub RetrieveRCA670()
        Dim s() As String
        ' Nothing, an empty array or an empty first slot leaves every control unchanged.
        s = RetrieveData()

        If s IsNot Nothing AndAlso s.Length <> 0 AndAlso s(0) IsNot Nothing Then

            With RCA670
                .qtxtReportName.Text = Trim(s(0))
                ' The saved sort and status values keep only their first character. These combos
                ' are set by matching that string, not by assigning text.
                SelectItemByString(.qcboSortBy, Trim(s(1)), True, True, -1, -1)
                SelectItemByString(.qcbDistricts, Trim(s(2)), True, True, -1, -1)
                .qtbReportingPeriodFrom.Text = Trim(s(3))
                .qtbReportingPeriodTo.Text = Trim(s(4))
                SelectItemByString(.qcbStatus, Trim(s(5)), True, True, -1, -1)
                .qcbPERSCoverageCode.Text = Trim(s(6))
                .qcbPERSWorkSchedule.Text = Trim(s(7))
                .mskSSN1.Text = Trim(s(8))
                .mskSSN2.Text = Trim(s(9))
                .mskSSN3.Text = Trim(s(10))
                .mskSSN4.Text = Trim(s(11))
                .mskSSN5.Text = Trim(s(12))
                .qchkEmpNewPage.Checked = HPYesNoToBoolean(Trim(s(13)))
            End With

        End If
    End Sub


    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA670"
                SaveRCA670()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA670"
                RCA670.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm()
                ' Lines are joined with no separator because each one already ends with its own
                ' newline, apart from " !PACT" lines. Any error while showing the viewer is
                ' ignored.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Create a new instance of the form
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        ' Sets up the status strip manager that DisplayMsg writes to. It runs in normal status
        ' mode with the form in data entry mode.
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.NormalMode, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.DataEntryMode)
    End Sub
    ''' <summary>
    ''' Only trailing spaces are removed before the length test, so an all-space string counts as
    ''' blank.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean

        BlankStringValue = False
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If
    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        '******Now call the title used for the Setup Reports
        Dim strHoldText, strHoldCompName, strUserInfo, strSpaces As String
        Dim lngNumSpaces, intCounter As Long
        ' The resulting caption reads title, padding, user info, padding, then "TELTANOR/OASIS".
        strHoldText = strTitle
        strHoldCompName = "TELTANOR/OASIS"
        strUserInfo = "Year: " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear & " Dist: " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo & " - " & RTrim(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiName)
        ' Centres the title within 120 characters. Example: title 28, "TELTANOR/OASIS" 14 and user
        ' info 40 give (120 - 82) \ 2 = 19 spaces on each side. A total over 120 gives a negative
        ' count, and the loop adds no spaces.
        lngNumSpaces = (120 - (Len(strHoldText) + Len(strHoldCompName) + Len(strUserInfo))) \ 2
        strSpaces = ""

        For intCounter = 1 To lngNumSpaces
            strSpaces = strSpaces & " "
        Next intCounter

        Me.Text = strHoldText & strSpaces & strUserInfo & strSpaces & strHoldCompName

    End Sub

    ''' <summary>
    ''' Shared, so it reads the selection and link node from the form instance held in _RCA670form.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)

        Select Case _RCA670form.ReportSelection
            Case "RCA670"
                dataRCA670 = x
                ' The preset is keyed by the link node's MasterFileID, so presets are kept per
                ' menu entry.
                SaveUserPreset(_RCA670form.MyLinkNode.MasterFileID, dataRCA670)
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Returns the stored preset for "RCA670", and Nothing for any other selection. RetrieveRCA670
    ''' treats a Nothing result as no preset.
    ''' </summary>
    Public Shared Function RetrieveData() As String()

        Select Case _RCA670form.ReportSelection
            Case "RCA670"
                dataRCA670 = GetUserPreset(_RCA670form.MyLinkNode.MasterFileID)
                Return dataRCA670

        End Select

        Return Nothing
    End Function
    ''' <summary>
    ''' Used as the window menu and caption text until a link node supplies its own description.
    ''' </summary>
    Private _DEFAULTDESC As String = "PERS History Report (RCA670)"

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        'If there are no jobs, disable the recently launched jobs menu; otherwise, enable it
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        ' The grid is refreshed before the window is shown so that it lists the latest jobs.
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    Private Function Description() As String
        ' The link node's description is trimmed. With no link node, the default RCA670
        ' description is used.
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function
End Class
