' Hosts the RCA820 job-launch screen: it places a ucRCA820 control on itself, validates that
' control's district, year and month inputs, and sends a launch request through the shared
' EntryPoint socket proxy. Submit resets the job-script buffer and attaches ProcessReport and
' HandleTimeout to the shared callback object. It then sends command 03/01 and pumps
' Application.DoEvents until a reply or a 120-second timeout clears the shared flags.
' ProcessReport records the job number or an error for Submit to show, and appends server
' job-script chunks to holdJobScript, which View Job Script joins for display. Presets are saved
' and retrieved as a string array keyed by the link node's MasterFileId. The Select Case branches
' in Load, Submit, clear, save and retrieve act only when ReportSelection is RCA820.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.TELTANORFunctionToolStripButtons

Public Class frmRCA820 : Inherits System.Windows.Forms.Form
#Region " Global Constants & Variables --------------------------------- Global Area "
    ''' <summary>
    ''' Shared by every instance. It is True from the moment Submit sends until ProcessReport or
    ''' HandleTimeout clears it, and Submit's first wait loop polls it.
    ''' </summary>
    Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Set True when ProcessReport starts. It is cleared only by the error branches, the 03/01 Case
    ''' Else branch or HandleTimeout, so Submit's second wait loop lasts until one of those runs.
    ''' </summary>
    Shared _IsProcessing As Boolean = False
    ''child form name for each report's Module 
    Friend RCA820 As New ucRCA820
    ''' <summary>
    ''' Shared backing field, so LoadSelection on one instance changes the selection seen by all of
    ''' them. The property stores it upper-case.
    ''' </summary>
    Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    ''' <summary>
    ''' Created in SetUpStatusStrips during Load. DisplayMsg writes through it, so DisplayMsg needs
    ''' Load to have run first.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Job-script lines from the last Submit. Submit resets it to two empty slots, ProcessReport
    ''' grows it, and the View Job Script menu joins it.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Next free index in holdJobScript. Submit resets it to 0, and each script chunk advances it
    ''' by the number of lines it adds.
    ''' </summary>
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
    'array of values for saving presets
    Shared dataRCA820(100) As String

    ''' <summary>
    ''' Required-field highlight state. The shared PinkChanged handler, Ctrl+H and the user setting
    ''' read in GetRequiredFields all set it.
    ''' </summary>
    Private Shared _PinkON As Boolean
    ''' <summary>
    ''' Filled by ProcessReport. Submit shows it in a message box only if it starts with "Error" or
    ''' "Job launched: ".
    ''' </summary>
    Private _ReportMessage As String
    Private _StatusMessage As String
    ''' <summary>
    ''' Fallback text that Description returns when no link node is set.
    ''' </summary>
    Private ReadOnly _DEFAULTDESC As String = "Load STRS data from STRS Official Tape (RCA820)"

#End Region
    ''' <summary>
    ''' A shared constructor runs once per type, so the PinkChanged subscription is made once, and
    ''' every instance then shares the flag it updates.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    Public Property MyLinkNode As LinkNode

    ''' <summary>
    ''' Both setter and getter upper-case the value, so comparisons with "RCA820" ignore case. It
    ''' must be assigned before it is read, because the getter calls ToUpper on the stored field.
    ''' </summary>
    Friend Property ReportSelection As String
        Get
            Return _ReportSelection.ToUpper()
        End Get
        Set(value As String)
            _ReportSelection = value.ToUpper()
        End Set
    End Property

#Region " Form Area "
    Private Sub frmRCA820_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Matches the WindowMenu_Add call at the end of Load, which passes the description and
        ' False; on close an empty description and True are passed.
        WindowMenu_Add(Me, "", True)
    End Sub
    Private Sub frmRCA820_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs first so _SSManager exists before anything calls DisplayMsg.
        SetUpStatusStrips()

        '**************************************************************
        'set up icon for the Form
        'Set the icon used for the form
        Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
        'set up toolstrip with settings from GUI module
        tlStrpBttnSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"

        tlStrpBttnRetrieve.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap()
        tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"

        tlStrpBttnClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap()
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"

        tlStrpBttnSubmit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap()
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"

        tlStrpBttnPrtScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"

        tlStrpBttnClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"


        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        'set up all screen objects to make visible the selected screen
        Select Case _ReportSelection
            ' Only this branch positions and adds the child control and sizes the form.
            Case Is = "RCA820"

                With RCA820
                    .Left = 40
                    .Top = 80
                End With

                Me.Visible = False
                Me.Controls.Add(RCA820)

                ' Reads the shared MySize of the ucRCA820 type, not the instance. For example,
                ' 600x400 gives a 700x570 form, which leaves room for the 40,80 offset and the
                ' strips.
                With ucRCA820.MySize
                    Me.Size = New System.Drawing.Size(.Width + 100, .Height + 170)
                End With

                SetFormTitle("Load STRS data from STRS Official Tape (RCA820)")

                ' Must come after Controls.Add so the child's required fields are registered with
                ' this form.
                GetRequiredFields()
        End Select

        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
        ' Registers the form in the window menu under its current description.
        WindowMenu_Add(Me, Description(), False)
    End Sub
    Private Sub frmRCA820_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' Runs on every paint. Exceptions are swallowed so a caption failure never interrupts
            ' painting.
            CoreRoutines.SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex1 As Exception

        End Try
    End Sub
    Private Sub frmRCA820_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub
    Private Sub Form_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+H flips the highlight for this form, overriding whatever the setting or the shared
        ' event last chose.
        If e.Control AndAlso e.KeyCode = System.Windows.Forms.Keys.H Then

            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If

        End If
    End Sub

    Private Sub GetRequiredFields()
        ' Registers the child's required controls, then resets _PinkON from the user setting and
        ' applies it.
        Dim fields As Control() = RCA820.GetRequiredFields()
        RequiredFieldsHighlighter.RegisterForm(Me, fields)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    ''' <summary>
    ''' event so ACAD form can tell which tree item they continue for
    ''' </summary>
    ''' <param name="selectTree"></param>
    ''' <remarks></remarks>
    Public Shared Sub LoadSelection(ByVal selectTree As String)

        ' Goes through the instance held by EntryPoint. Because the backing field is shared, the
        ' value applies to all instances.
        EntryPoint._RCA820form.ReportSelection = selectTree

    End Sub


    ''' <summary>
    ''' display status or error messages from ucACAD and ucSearch
    ''' </summary>
    ''' <param name="msg"></param>
    ''' <remarks></remarks>
    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)

    End Sub

#End Region  'Form
#Region " Form Toolstrips and menu click events"

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' Merge from SubmitToolStripMenuItem_Click in child forms
    ''' </summary>
    Private Sub Submit()
        Dim strInput As String = ""

        ' Clears the previous script so View Job Script shows only what this request returns.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA820"

                ' CheckRCA820 has already shown the reason, and no request is sent.
                If Not CheckRCA820() Then Exit Sub

                DisplayMsg("")
                ' strInput is handed to the shared Send, and the same variable becomes the payload
                ' of the command sent below.
                ucRCA820.Send(strInput)

        End Select

        ' Both Select blocks yield 03/01 for RCA820; these are also the defaults for any other
        ' selection.
        Dim strCommand As String = "03"
        Dim strOption As String = "01"

        Select Case _ReportSelection
            Case "RCA820"
                strCommand = "03"
                strOption = "01"
        End Select

        '--------------------------------------------------------[SCBJobMenu.vb]
        With EntryPoint._SCBJobMenu
            ' Configures the shared callback object for this form: consumer name, no caching, and
            ' records cleared before the new request.
            ._MyLocalName = "_SCBJobMenu"
            ._MyConsumerFormName = Name
            .Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
            .ResetRecords()
        End With

        ' Set before the send so a reply handled during DoEvents can clear it.
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""

        ' Recorded for the job-history menu.
        EntryPoint.__LastJobTime = Now
        EntryPoint.__LastLinkNodeText = Description()
        ' Removing before adding keeps a single subscription even if an earlier Submit left the
        ' handler attached, so each reply reaches ProcessReport once.
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")

        ' The arguments are the proxy's task info, the command, the option, "00", "Y" and the
        ' payload.
        EntryPoint._SocketProxyJobMenu.SendCommand(New TELTANORDataStructures.ServerCommandInfo(EntryPoint._SocketProxyJobMenu.TaskInfo, strCommand, strOption, "00", "Y", strInput))

        '---------------------------------------------------------[Timeout Check]
        Dim _DateTimeStart As Date = Now
        ' DoEvents lets socket callbacks and UI messages run on this thread while waiting. After
        ' 120 seconds HandleTimeout clears _IsSearching, so the loop ends after posting the
        ' timeout message.
        Dim _DateTimeSpan As TimeSpan = Now - _DateTimeStart
        While _IsSearching = True
            Application.DoEvents()
            _DateTimeSpan = Now - _DateTimeStart
            If _DateTimeSpan.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While
        '---------------------------------------------------------[Timeout Check]

        While _IsProcessing = True
            ' This loop has no time limit; it waits for ProcessReport or HandleTimeout to clear
            ' _IsProcessing.
            Application.DoEvents()
        End While

        ' After a timeout _ReportMessage stays empty, so only the timeout status remains visible.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)

            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If

        ' After the wait ends, completion is checked and the recent-jobs menu is refreshed.
        EntryPoint.CheckJobComplete()
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)

        ' Detaches so later notifications on the shared callback object no longer reach this form.
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
    End Sub

    ''' <summary>
    ''' Checks district, then year, then month ID, and stops at the first failure. It writes
    ''' expanded years back to the text box: "7" becomes "2007", "24" goes through getFullYear, and
    ''' "123" uses its last two digits "23". Four or more digits are left as entered.
    ''' </summary>
    Private Function CheckRCA820() As Boolean
        Dim bOK As Boolean = True

        With RCA820
            ' IsNumeric tests the whole combo text, so a district entry containing non-numeric
            ' text fails.
            If Not IsNumeric(.qcbDistricts.Text) Then
                DisplayMsg("A district is required")
                bOK = False
            Else
                Dim strYear As String = Trim(.qtxtYear.Text)
                If Not IsNumeric(strYear) Then
                    DisplayMsg("A year is required")
                    bOK = False
                Else
                    'Pad year if values are < 4 characters
                    If strYear.Length = 1 Then
                        strYear = "200" & strYear
                        .qtxtYear.Text = strYear
                    ElseIf strYear.Length = 2 Then
                        strYear = getFullYear(strYear)
                        .qtxtYear.Text = strYear
                    ElseIf strYear.Length = 3 Then
                        strYear = getFullYear(Strings.Right(strYear, 2))
                        .qtxtYear.Text = strYear
                    End If

                    If .qcboMonthID.SelectedIndex = -1 Then
                        DisplayMsg("A Month ID is required")
                        bOK = False
                    End If
                End If
            End If
        End With ' RCA820        

        Return bOK
    End Function

    ''' <summary>
    ''' Called both by the server's timeout event and by Submit's own 120-second check. Each detach
    ''' is in its own Try block so clearing both flags, which ends both wait loops, always happens.
    ''' </summary>
    Private Sub HandleTimeout(sender As Object)
        Try
            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex1 As Exception
        End Try

        Try
            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex1 As Exception
        End Try

        _IsSearching = False
        _IsProcessing = False
    End Sub

    ''' <summary>
    ''' Dispatches on MH.strCmd, strOption and strStatus. Setting _IsSearching False first moves
    ''' Submit from its first wait loop to its second.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)

        _IsProcessing = True
        _IsSearching = False


        Select Case MH.strCmd
            ' For the 01/01 acknowledgement, statuses 00 and 01 are ignored. Statuses 02 and 03
            ' build a code from the three fields, for example "(code:010102)", and end processing.
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00", "01"
                                'do nothing
                            Case "02", "03"
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage

                                '--------------------------------------------------------[SCBJobMenu.vb]
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                '--------------------------------------------------------[SCBJobMenu.vb]
                                _IsProcessing = False
                                Exit Sub
                        End Select
                End Select
            ' A 03/00 reply carries the job number. If the first four characters are not blank,
            ' the first ten trimmed become the job number: "J12345    ..." gives "J12345".
            Case "03"
                Select Case MH.strOption
                    Case "00"

                        If Not CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            EntryPoint.__LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & EntryPoint.__LastJobNumber
                            _ReportMessage = "Job launched: " & EntryPoint.__LastJobNumber
                        Else
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            '--------------------------------------------------------[SCBJobMenu.vb]
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        End If

                        ' Set whether the job number was found or not.
                        EntryPoint.booServerResponse = True

                    ' A 03/01 reply streams the job script. Status 02 carries a chunk, status 01
                    ' is ignored, and any other status ends processing.
                    Case "01"
                        Select Case MH.strStatus
                            Case "01"
                                'do nothing
                            Case "02"
                                Dim strJobScript As String
                                Dim intSysMax As Integer
                                ' sender must be a TELTANORSocketProxy, or CType throws here.
                                If CType(sender, TELTANORSocketProxy).ServerDataType = "MPE" Then
                                    intSysMax = 72
                                Else
                                    intSysMax = 128
                                End If

                                ' Ceiling division: 200 characters at width 72 gives 200\72 = 2
                                ' with remainder 56, so 3 lines. ReDim uses 3 +
                                ' intJobScriptEntries as the upper bound, leaving one trailing
                                ' empty slot that Join ignores.
                                Dim d = CDbl(strInfo.Length \ intSysMax)
                                If strInfo.Length Mod intSysMax <> 0 Then
                                    d = d + 1
                                End If
                                ReDim Preserve holdJobScript(CInt(d) + intJobScriptEntries)

                                For x As Double = 1 To d
                                    ' Slice x starts at 1 + (x-1)*width, so the last slice may be
                                    ' shorter than the width.
                                    strJobScript = getJobScriptLine(Mid(strInfo, 1 + (CInt(x) - 1) * intSysMax, intSysMax))
                                    holdJobScript(CInt(x - 1) + intJobScriptEntries) = strJobScript
                                Next
                                intJobScriptEntries += CInt(d)
                            Case Else
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
        End Select
    End Sub

    Private Function getJobScriptLine(ByVal s1 As String) As String
        ' Trimming removes the fixed-width padding of each slice; every piece starts with a space,
        ' and all but "PACT" end with a newline, which Join relies on.
        Dim returnString As String = ""
        ' Only a chunk that is "PACT" once trimmed gets the " !" prefix, and it gets no line break.
        If s1.Trim = "PACT" Then
            returnString += " !" & s1.Trim
        Else
            returnString += " " & s1.Trim & Environment.NewLine
        End If

        Return returnString
    End Function
    ''' <summary>
    ''' Clearing is delegated to the child control.
    ''' </summary>
    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA820"
                RCA820.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA820"
                SaveRCA820()
        End Select
    End Sub

    ''' <summary>
    ''' The retrieve buttons are activated and any previously saved user data (preset) can
    ''' be populated into the screen objects.  There may be any number of presets defined
    ''' by the user and the preset to retrieve is selected in the retrieve dialog box that pops up.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA820"
                RetrieveRCA820()
                Me.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Expects at least five elements in SaveRCA820's layout: 0 title, 1 district, 2 year, 3 month
    ''' name, 4 month ID index.
    ''' </summary>
    Private Sub RetrieveRCA820()

        Dim strScreenPresets() As String = RetrieveData()

        If strScreenPresets IsNot Nothing Then
            ' Integer Length converts implicitly to Boolean, so only an empty array skips the
            ' restore.
            If strScreenPresets.Length Then
                If strScreenPresets(0) IsNot Nothing Then
                    With RCA820
                        .qtbReportTitle.Text = Trim(strScreenPresets(0))
                        SelectItemByString(.qcbDistricts, Trim(strScreenPresets(1)), True, True, -1, -1)
                        Dim years As Integer
                        ' A year is expanded through getFullYear only when it parses as an
                        ' integer; otherwise the box is cleared.
                        If Integer.TryParse(Trim(strScreenPresets(2)), years) Then
                            .qtxtYear.Text = getFullYear(Trim(strScreenPresets(2)))
                        Else
                            .qtxtYear.Text = ""
                        End If
                        SelectItemByString(.qcboMonth, Trim(strScreenPresets(3)), True, True, -1, -1)
                        ' An unmatched month falls back to the first item.
                        If .qcboMonth.SelectedIndex = -1 Then
                            .qcboMonth.SelectedIndex = 0
                        End If
                        ' Runs after the month is set and before the month ID index is checked
                        ' against qcboMonthID's item count.
                        .HandleMonthSelection()
                        Dim selection As Integer
                        Integer.TryParse(Trim(strScreenPresets(4)), selection)
                        ' An unparsable value parses to 0, and out-of-range values also become 0;
                        ' a saved "-1" (nothing selected) restores the first item.
                        If selection < 0 OrElse selection > .qcboMonthID.Items.Count - 1 Then
                            selection = 0
                        End If
                        .qcboMonthID.SelectedIndex = selection
                    End With ' RCA820
                End If
            End If
        End If

    End Sub

    ''' <summary>
    '''  populate dataRCA820 array with the current values in the screen objects on the form
    '''  and call routine to save these values via SaveUserPreset function 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SaveRCA820()

        ' This local array hides the shared field of the same name; SaveData then stores it into
        ' the shared field.
        Dim dataRCA820(100) As String

        With RCA820
            dataRCA820(0) = Trim(.qtbReportTitle.Text)
            ' Only the first two characters of the district are stored, and retrieval selects the
            ' item by that string.
            dataRCA820(1) = Strings.Left(.qcbDistricts.Text, 2)

            dataRCA820(2) = Trim(.qtxtYear.Text)
            dataRCA820(3) = .qcboMonth.Text
            ' Stored as an index string, "-1" when nothing is selected.
            dataRCA820(4) = .qcboMonthID.SelectedIndex.ToString

        End With

        SaveData(dataRCA820)
    End Sub
#End Region  'Form Toolstrip clicks
#Region " Form MenuStrip and MenuStrip menu click events"

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA820"
                SaveRCA820()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA820"
                RCA820.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub
#End Region  'Form MenuStrip menu clicks

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' holdJobScript is joined with no separator because each line already carries its own newline.
    ''' Exceptions are swallowed, so a failure shows nothing.
    ''' </summary>
    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With EntryPoint.JobScriptForm
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception
        End Try

    End Sub
    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#Region " Status Strip Routine "
    Private Sub SetUpStatusStrips()
        ' Created per form; the flags passed to SetUpStatusStrips choose which strip panels
        ' appear.
        _SSManager = New TELTANORStatusStripManager(Me)
        'must be called at Form_Load

        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.NoFunctionToolStrip, Nothing)

    End Sub
#End Region  'Status Strip Routine

    '' Utility LIB Routines
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        ' RTrim drops trailing spaces, so a string of only spaces counts as blank. ProcessReport
        ' calls the CoreRoutines version, not this one.
        BlankStringValue = False
        If Len(RTrim(strValue)) < 1 Then BlankStringValue = True
    End Function
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim spaceMid As String = ""
        Dim A As Long
        Dim strT As String, strC As String, strY As String
        Dim R1 As Long

        'Center string literals one at a time
        strT = strTitle
        strC = "TELTANOR/OASIS"
        strY = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)

        ' Pad count is half of 120 minus the three lengths, used twice. Lengths 50+14+40 = 104
        ' give 8 spaces on each side; a total of 120 or more gives no padding.
        R1 = (120 - (Len(strT) + Len(strC) + Len(strY))) \ 2
        For A = 1 To R1
            spaceMid = spaceMid & " "
        Next

        ' The order is title, then year and district, then the system name.
        Me.Text = strT & spaceMid & strY & spaceMid & strC

    End Sub

    ''' <summary>
    ''' Works through EntryPoint._RCA820form rather than an instance argument, so that form's
    ''' MyLinkNode must be set for MasterFileId.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x As String())
        Select Case EntryPoint._RCA820form.ReportSelection
            Case "RCA820"
                dataRCA820 = x
                SaveUserPreset(EntryPoint._RCA820form.MyLinkNode.MasterFileId, dataRCA820)
        End Select

    End Sub
    ''' <summary>
    ''' Returns Nothing for any other selection, which RetrieveRCA820 checks before reading.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case EntryPoint._RCA820form.ReportSelection
            Case "RCA820"
                dataRCA820 = GetUserPreset(EntryPoint._RCA820form.MyLinkNode.MasterFileId)
                Return dataRCA820
            Case Else
                Return Nothing
        End Select
    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' Refreshes the recent-jobs item each time the File menu opens.
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        ' The grid is refreshed before the window is shown so it lists current jobs.
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    ''' <summary>
    ''' Reads the backing field of MyLinkNode, and trims the link node's description.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

End Class
