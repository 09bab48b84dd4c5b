''' <summary>
''' Hosts one user control for the selected report, checks its input, and launches a server job
''' through the shared socket proxy and callback objects. Submit waits for the result in a
''' message-pumping loop until ProcessReport or HandleTimeout clears the shared _IsSearching and
''' _IsProcessing flags. ReportSelection must be set, normally through LoadSelection, before Load
''' runs, because every action branches on it and the control is only added when it equals "RCA825".
''' Job script text from replies is collected in holdJobScript and shown on demand, while presets go
''' through the shared SaveData and RetrieveData methods, which work on _RCA825form.
''' </summary>
Public Class frmRCA825

    ''' <summary>
    ''' A shared constructor runs once per type, so this subscription is made once for every
    ''' instance of the form and is never removed.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    ''' <summary>
    ''' Keeps the shared _PinkON flag in step with highlight changes made elsewhere, so the next
    ''' Ctrl+H toggle starts from the current state; it only stores the flag.
    ''' </summary>
    Private Shared Sub HandlePinkModeChange(pinkOn As Boolean)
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
    ''' The value is upper-cased both when stored and when read, so "rca825" passed to LoadSelection
    ''' still matches the "RCA825" branches; it must be set before it is read, since ToUpper on
    ''' Nothing throws.
    ''' </summary>
    Friend Property ReportSelection As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal ReportSelection As String)
            _ReportSelection = ReportSelection.ToUpper
        End Set
    End Property

    ''' <summary>
    ''' Counterpart of the WindowMenu_Add call at the end of Load, which passes the description and
    ''' False; here an empty text and True are passed.
    ''' </summary>
    Private Sub frmRCA825_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    ''' <summary>
    ''' Shared wait flags for Submit: _IsSearching stays True from sending until a reply or timeout,
    ''' and _IsProcessing stays True while ProcessReport handles a reply.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False
    ''' <summary>
    ''' The hosted control instance; it is only placed on the form by Load when the selection is
    ''' "RCA825".
    ''' </summary>
    Friend RCA825 As New ucRCA825

    ''' <summary>
    ''' Shared so the Shared members LoadSelection, SaveData and RetrieveData can reach it; every
    ''' instance of the form sees the same selection.
    ''' </summary>
    Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False

    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager

    Friend errorMsg As String

    ''' <summary>
    ''' Submit resets this to two empty slots, ProcessReport appends script lines to it, and View
    ''' Job Script joins it.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Number of script lines already stored, used as the offset where the next reply chunk is
    ''' written.
    ''' </summary>
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
    ''' <summary>
    ''' Holds the last preset array saved or retrieved.
    ''' </summary>
    Private Shared dataRCA825(100) As String

    ' frmRCA825 then calls the associated UserControl Local method to load the form.

    Private Sub frmRCA825_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must run before anything calls DisplayMsg, because it creates the _SSManager that
        ' DisplayMsg uses.
        SetUpStatusStrips()
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        Me.tlStrpBttnSave.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        Me.tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"

        Me.tlStrpBttnRetrieve.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap()
        Me.tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"

        Me.tlStrpBttnClear.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap()
        Me.tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"

        Me.tlStrpBttnSubmit.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap()
        Me.tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"

        Me.tlStrpBttnPrtScreen.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        Me.tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"

        Me.tlStrpBttnClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
        Me.tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        Select Case _ReportSelection
            Case "RCA825"
                With RCA825
                    .Left = 40
                    .Top = 80
                End With
                Visible = False
                Controls.Add(RCA825)
                Dim controlSize As Size = ucRCA825.MySize
                ' The form is sized from the control's shared MySize plus fixed margins; a 600 by
                ' 400 control gives a 700 by 570 form.
                Me.Size = New Size(controlSize.Width + 100, controlSize.Height + 170)
                SetFormTitle("Load PERS data from PERS Official Tape (RCA825)")
                ' Runs after Controls.Add, because it registers controls taken from the hosted
                ' RCA825 control.
                GetRequiredFields()
        End Select

        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
        WindowMenu_Add(Me, Description(), False)
    End Sub

    Private Sub frmRCA825_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            ' Rebuilds the caption on every paint; any exception is swallowed so a caption failure
            ' never breaks painting.
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmRCA825_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        BringToFront()
    End Sub

    Private Shared _PinkON As Boolean
    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+H flips the shared flag and applies the new state to this form at once.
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
        Dim requiredControls As Control() = RCA825.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, requiredControls)

        ' The user's auto-highlight setting overrides whatever state _PinkON held from earlier
        ' toggles.
        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    Public Shared Sub LoadSelection(ByVal selectTree As String)
        ' Works through the _RCA825form instance, so that reference must be set before this call,
        ' and the call must come before Load for the control to be added.
        _RCA825form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        ' _SSManager is Nothing until Load has run SetUpStatusStrips.
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' Validates the input, builds the payload, sends the launch command and blocks until a reply
    ''' or timeout, then reports the result and detaches its handlers. inputData starts empty and is
    ''' passed to ucRCA825.Send before being sent as the command payload.
    ''' </summary>
    Private Sub Submit()
        Dim inputData As String = ""
        Dim queryTransactionCode As String
        Dim queryTransactionNumber As String
        ' Clears the previous script so View Job Script shows only what this submission returns.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA825"
                ' CheckRCA825 has already posted the reason, so nothing is sent and no handlers
                ' are attached.
                If Not CheckRCA825() Then Exit Sub
                DisplayMsg("")
                ucRCA825.Send(inputData)

        End Select

        ' The defaults are set first so the codes have values even when the selection matches no
        ' case.
        queryTransactionCode = "03"
        queryTransactionNumber = "01"

        Select Case _ReportSelection
            Case "RCA825"
                queryTransactionCode = "03"
                queryTransactionNumber = "01"
        End Select

        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name

        ' Caching is switched off and stored records are reset so this request's reply is not
        ' mixed with earlier data.
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()

        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""

        __LastJobTime = Now() 'Set this just in case we timeout so that it DOES NOT report the previous jobs numbers!
        __LastLinkNodeText = Me.Description

        ' Removing before adding leaves exactly one subscription even if an earlier Submit left
        ' handlers attached; RemoveHandler on a delegate that is not attached does nothing.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport

        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")

        ' The command carries the transaction code and number, the fixed fields "00" and "Y", and
        ' the payload.
        _SocketProxyJobMenu.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, queryTransactionCode, queryTransactionNumber, "00", "Y", inputData))
        Dim dtStartTime As Date = Now() : Dim tspElapsedTime As TimeSpan = Now() - dtStartTime

        ' DoEvents keeps the UI and socket callbacks running while waiting; the loop ends when
        ' ProcessReport or HandleTimeout clears _IsSearching, the latter forced here after 120
        ' seconds.
        Do While _IsSearching
            Application.DoEvents()
            tspElapsedTime = Now() - dtStartTime
            If tspElapsedTime.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        Loop

        ' Waits until _IsProcessing is cleared, which HandleTimeout and the exit branches of
        ' ProcessReport do.
        Do While (_IsProcessing)
            Application.DoEvents()
        Loop

        ' The prefix picks the box: "Error" gives a critical box, "Job launched: " an information
        ' box, and any other text only updates the status strip.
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

        ' The handlers are detached once the request ends, so later replies on the shared callback
        ' no longer reach this form.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
    End Sub

    ''' <summary>
    ''' Checks district, then year, then month; the first failure posts a message and returns False.
    ''' The month must be numeric and within 1 to 96, so "07" passes while "0" and "97" fail.
    ''' </summary>
    Private Function CheckRCA825() As Boolean
        CheckRCA825 = True
        With RCA825
            'district
            If Not IsNumeric(.qcbDistricts.Text) Then
                DisplayMsg("A district is required")
                Return False
            End If
            'year 
            Dim strAry As String
            strAry = FormatNumericTextBox(.qtbYear)
            If Not IsNumeric(strAry) Then
                DisplayMsg("A year is required")
                Return False
            End If
            'month
            strAry = FormatNumericTextBox(.qtbMonth)
            If Not IsNumeric(strAry) Then
                DisplayMsg("A month is required")
                Return False
            ElseIf CInt(strAry) < 1 OrElse CInt(strAry) > 96 Then
                DisplayMsg("Enter a month between 01 and 96")
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' Used both by the server's timeout event and by Submit's 120-second limit. Each removal sits
    ''' in its own Try so a failure on one still lets the other run, and clearing both flags ends
    ''' both wait loops in Submit.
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
    ''' Handles each reply by dispatching on command, option and status. Setting _IsProcessing
    ''' before clearing _IsSearching makes Submit pass straight from its first wait loop into its
    ''' second.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim jobScriptLine As String
        Dim lineLength As Integer
        Dim lastPosition As Double
        Dim listIndex As Double
        _IsProcessing = True
        _IsSearching = False

        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            ' Statuses "00" and "01" need no action; "02" and "03" build an error
                            ' code from the three header fields, so command "01", option "01" and
                            ' status "02" give "(code:010102)".
                            Case "00", "01"
                            Case "02", "03"
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                            Case Else
                        End Select
                End Select

            Case "03"

                Select Case MH.strOption
                    Case "00"
                        'check to see if strInfo is valid job number before getting information about that job.
                        If TELTANORSystem.TELTANORNetBase.CoreRoutines.BlankStringValue(Microsoft.VisualBasic.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            __LastJobNumber = Microsoft.VisualBasic.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " + __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If
                        booServerResponse = True

                    Case "01"

                        Select Case MH.strStatus
                            Case "01"
                            Case "02"

                                'Which server type is this?
                                If CType(sender, TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy).ServerDataType = "MPE" Then
                                    lineLength = 72
                                Else
                                    lineLength = 128
                                End If

                                'determine how many entries are in job script (number of characters in strInfo / length of 72)
                                lastPosition = strInfo.Length \ lineLength
                                'Count the trunculated portion.  If we have a trunculated entry, then increment by 1.
                                If strInfo.Length Mod lineLength Then
                                    lastPosition += 1
                                End If

                                ' Preserve keeps lines from earlier chunks. With
                                ' intJobScriptEntries = 0 and 3 new lines, the upper bound becomes
                                ' 3, indexes 0 to 2 are filled and slot 3 stays empty.
                                ReDim Preserve holdJobScript(CInt(lastPosition) + intJobScriptEntries)
                                'load holdJobScript with new lines of information
                                For listIndex = 1 To lastPosition
                                    ' Mid is 1-based, so line n starts at 1 + (n - 1) * width;
                                    ' with width 72 the third line starts at position 145.
                                    jobScriptLine = getJobScriptLine(Microsoft.VisualBasic.Mid(strInfo, 1 + (CInt(listIndex) - 1) * lineLength, lineLength))
                                    holdJobScript(CInt(listIndex - 1) + intJobScriptEntries) = jobScriptLine
                                Next
                                ' Advances the offset so the next chunk is appended after these
                                ' lines.
                                intJobScriptEntries += lastPosition

                            Case Else
                                ' Any other status ends handling and detaches both handlers.
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select

                End Select

        End Select
    End Sub

    ''' <summary>
    ''' A trimmed slice "  ABC  " becomes " ABC" followed by a line break, and "PACT" becomes "
    ''' !PACT"; every result starts with a space.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        'This function takes the output of the lines of information in strInfo and returns a line 
        'of jobscript starting with the passed in information, s1.
        getJobScriptLine = ""
        ' Only a slice equal to "PACT" once trimmed gets the " !" prefix. It also gets no line break,
        ' so the next line follows it directly.
        If s1.Trim = "PACT" Then
            getJobScriptLine = getJobScriptLine & " !" & s1.Trim
        Else
            getJobScriptLine = getJobScriptLine & " " & s1.Trim & Environment.NewLine
        End If

    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA825"
                RCA825.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item share this handler.
    ''' </summary>
    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click, SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA825"
                SaveRCA825()
        End Select
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click

        Select Case ReportSelection
            Case "RCA825"
                RetrieveRCA825()
                BringToFront()
        End Select
    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA825"
                RCA825.ClearField()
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
            With JobScriptForm
                ' Pieces are joined with no separator because each line already ends with its own
                ' line break; any error while showing the form is swallowed.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception

        End Try

    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.Application, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.Query)

    End Sub

    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        ' Trailing spaces are ignored, so "   " counts as blank while "  a" does not;
        ' ProcessReport uses the CoreRoutines version instead.
        Return Len(RTrim(strValue)) < 1 'if > 0 then there is a value in strValue.
    End Function

    ''' <summary>
    ''' Pads on both sides of the user info so that title, user info and application id spread
    ''' across about 120 characters. A 48-character title, a 14-character id and 30 characters of
    ''' user info give (120 - 92) \ 2 = 14 spaces on each side; if the total is over 120 the loop
    ''' runs zero times and no padding is added.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim intTemp As Long
        Dim strTempTitle As String
        Dim strAppID As String = "TELTANOR/OASIS"
        Dim strUserInfo As String = "Year: " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear & " Dist: " & TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo & " - " & RTrim(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiName)
        strTempTitle = ""
        For intTemp = 1 To CLng((120 - (Len(strTitle) + Len(strAppID) + Len(strUserInfo))) \ 2)
            strTempTitle = strTempTitle & " "
        Next

        Me.Text = strTitle & strTempTitle & strUserInfo & strTempTitle & strAppID
    End Sub

    ''' <summary>
    ''' Stores the array in the shared dataRCA825 and saves it under the MasterFileID of
    ''' _RCA825form's link node, so both _RCA825form and its MyLinkNode must be set; any other
    ''' selection is ignored.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        'called by ucRCAsomething when the "Save as Preset" button is clicked.
        Select Case _RCA825form.ReportSelection
            Case "RCA825"
                dataRCA825 = x
                SaveUserPreset(_RCA825form.MyLinkNode.MasterFileID, dataRCA825)
        End Select
    End Sub

    ''' <summary>
    ''' For any selection other than "RCA825", the function ends without a Return and so returns
    ''' Nothing.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        'called by either the Retrieve button on the control or external calls to request the
        'preset information. 
        Select Case _RCA825form.ReportSelection
            Case "RCA825"
                dataRCA825 = GetUserPreset(_RCA825form.MyLinkNode.MasterFileID)
                Return dataRCA825
            Case Else

        End Select
    End Function

    Private Sub RetrieveRCA825()
        Dim data() As String
        data = RetrieveData()
        ' Nothing, an empty array or an empty first slot leaves the fields unchanged. Indexes 0 to
        ' 3 match the order SaveRCA825 writes.
        If Not data Is Nothing AndAlso data.Length <> 0 AndAlso Not data(0) Is Nothing Then
            With RCA825
                'these are the same incoming, set into local dataRCA825 in Save
                .qtbReportTitle.Text = Trim(data(0))
                SelectItemByString(.qcbDistricts, Trim(data(1)), True, True, -1, -1)    ' look for exact match here
                .qtbYear.Text = Trim(data(2))
                .qtbMonth.Text = Trim(data(3))
            End With
        End If
    End Sub

    Private Sub SaveRCA825()
        ' 101 slots are allocated, but only indexes 0 to 3 are filled.
        Dim data() As String = New String(100) {}      ' data to save or send to jcl
        With RCA825
            data(0) = Trim(.qtbReportTitle.Text)
            ' Only the first two characters of the district text are kept, so "05 - Name" is saved
            ' as "05" and matched back into the combo on retrieve.
            data(1) = Microsoft.VisualBasic.Left(.qcbDistricts.Text, 2)
            data(2) = Trim(.qtbYear.Text)
            data(3) = Trim(.qtbMonth.Text)
        End With
        'call the save routine 
        SaveData(data)
    End Sub

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' The recent-jobs item state is refreshed each time the File menu opens.
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    Private _MyLinkNode As LinkNode

    Private _ReportMessage As String
    Private _StatusMessage As String

    Private _DEFAULTDESC As String = "Load PERS data from PERS Official Tape (RCA825)"
    ''' <summary>
    ''' Used for the window list entry, the caption and the last link node text; the node's
    ''' description is trimmed, and the fixed default is used when no node is set.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

End Class
