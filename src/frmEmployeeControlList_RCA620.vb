' Hosts a ucRCA620 control where the user sets options for the RCA620 job, saves and restores
' those options as a user preset, and submits the job to a server. Load adds and sizes the control
' and registers its required fields only when ReportSelection is "RCA620", and every action
' handler switches on the same value. Submit validates with CheckRCA620, sends command 03/01
' through _SocketProxyJobMenu, then pumps the message loop until ProcessReport or HandleTimeout
' clears the shared _IsSearching and _IsProcessing flags. ProcessReport sets the result messages
' and appends job script lines to the shared holdJobScript array, which View Job Script joins for
' display. Presets are a string array that SaveRCA620 fills and RetrieveRCA620 reads back in the
' same index order.
Imports API_DLL.MySocketCallBack
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls
Imports System.Drawing
Public Class frmEmployeeControlList_RCA620

    ''' <summary>
    ''' Field values, validation and presets go through this instance, while Load's sizing and
    ''' Submit's send call use members reached through the ucRCA620 type name.
    ''' </summary>
    Friend RCA620 As New ucRCA620
    ''' <summary>
    ''' Shared, so the shared LoadSelection, SaveData and RetrieveData see the same value as every
    ''' instance. It must be set before Load reads ReportSelection, because the getter calls ToUpper
    ''' on it.
    ''' </summary>
    Private Shared _ReportSelection As String

    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False

#Region "private variables"
    Dim _SSManager As TELTANORStatusStripManager
#End Region

    Friend errorMsg As String
    ''' <summary>
    ''' Shared by all instances. Submit resets it to two empty slots, ProcessReport grows it with
    ''' ReDim Preserve, and View Job Script joins it.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Count of script lines already stored, used by ProcessReport as the write offset for the next
    ''' block.
    ''' </summary>
    Dim intJobScriptEntries As Integer
    Friend ReportName As String = ""
    ''' <summary>
    ''' Holds the last preset saved or retrieved. It is replaced by assignment, so the 101 declared
    ''' slots only exist until the first save or retrieve.
    ''' </summary>
    Private Shared dataRCA620(100) As String

#Region "pink Stuff"

    ''' <summary>
    ''' Highlight state toggled by the global PinkChanged event, by Ctrl+H and by GetRequiredFields.
    ''' </summary>
    Private Shared _PinkON As Boolean

    ''' <summary>
    ''' Polled by Submit's two wait loops. ProcessReport and HandleTimeout are the only code here
    ''' that changes them after Submit starts.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False

    ''' <summary>
    ''' A shared constructor runs once for the type, so the PinkChanged handler is attached once
    ''' however many forms are opened.
    ''' </summary>
    Shared Sub New()

        'set up pink if neccessary
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

#End Region

    Private _MyLinkNode As LinkNode
    Dim _DEFAULTDESC As String = "Employee Control Data List (RCA620)"

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    ''' <summary>
    ''' Falls back to the fixed text when no LinkNode was assigned; otherwise uses the node's
    ''' trimmed description.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

    ''' <summary>
    ''' Upper-cases on both set and get, so a value such as "rca620" still matches the "RCA620"
    ''' cases throughout the form.
    ''' </summary>
    Friend Property ReportSelection As String
        Get
            Return _ReportSelection.ToUpper()
        End Get
        Set(value As String)
            _ReportSelection = value.ToUpper()
        End Set

    End Property

    Private Sub frmEmployeeControlList_RCA620_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Load calls WindowMenu_Add with False and the description; this call passes an empty text
        ' and True when the form closes.
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmEmployeeControlList_RCA620_Load(sender As Object, e As EventArgs) Handles Me.Load
        'set up status strips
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

        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        ' Layout happens only for "RCA620"; any other selection leaves the form without the
        ' control, and every handler then does nothing.
        Select Case ReportSelection
            Case "RCA620"
                With RCA620
                    .Left = 40
                    .Top = 80
                End With ' ucRCA620
                Me.Visible = False
                Me.Controls.Add(RCA620)
                Dim ucSize As Size = ucRCA620.MySize
                ' Adds a fixed margin to the control size. For example, a 600 x 400 control gives
                ' a 700 x 570 form, which leaves room for the control's 40/80 offset.
                Me.Size = New Size(ucSize.Width + 100, ucSize.Height + 170)
                SetFormTitle(Description())

                GetRequiredFields()
        End Select
        'Refresh the Recently Submitted Jobs list
        SetJobHistoryMenuState(tsmRecentJobs)
        WindowMenu_Add(Me, Description(), False)
    End Sub

    Private Sub frmEmployeeControlList_RCA620_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        Try
            ' Runs on every repaint; any exception is swallowed so a caption failure never
            ' interrupts painting.
            CoreRoutines.SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch
        End Try
    End Sub


    Private Sub frmEmployeeControlList_RCA620_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        BringToFront()
    End Sub

    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+H flips the shared highlight flag and applies it to this form only.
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
        Dim C As Control() = RCA620.GetRequiredFields
        RegisterRequiredFields(C)

        ' Each call replaces any Ctrl+H toggle with the user's auto-highlight setting.
        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub


    Private Sub RegisterRequiredFields(C() As Control)
        RequiredFieldsHighlighter.RegisterForm(Me, C)
    End Sub

    Public Shared Sub LoadSelection(selectTree As String)
        ' Sets the selection on the _RCA620form instance, not on a caller's instance, so it must
        ' run before that form's Load.
        _RCA620form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub


    Private Sub tlStrpBttnSubmit_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    Private Sub Submit()
        Dim cInfo As String = ""

        ' Clears the previous job's script so View Job Script shows only lines received for this
        ' submit.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)

        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA620"
                ' When validation fails, the user sees CheckRCA620's status message and nothing is
                ' sent.
                If Not CheckRCA620() Then
                    Exit Sub
                End If
                DisplayMsg("")
                ucRCA620.Send(cInfo)
        End Select

        ' The defaults equal the values in the "RCA620" case below, so a new selection needs its
        ' own case in both Select blocks.
        Dim cmd As String = "03"
        Dim option1 As String = "01"

        Select Case ReportSelection
            Case "RCA620"
                cmd = "03"
                option1 = "01"
        End Select

        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Name
        ' The shared callback object is relabelled for this form and set to no caching before its
        ' records are reset.
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING

        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        __LastJobTime = Now
        __LastLinkNodeText = Description()
        'Set a callback process.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport

        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")

        _SocketProxyJobMenu.SendCommand(New TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, cmd, option1, "00", "Y", cInfo))

        Dim start As Date = Now
        Dim elapsed As TimeSpan = Now - start
        ' Any message reaching ProcessReport clears _IsSearching and ends this loop. With no
        ' reply, after 120 seconds HandleTimeout clears both flags, so both loops end.
        While _IsSearching
            Application.DoEvents()
            elapsed = Now - start
            'Check for a timeout.
            If elapsed.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While
        ' Ends only when ProcessReport reaches a branch that clears _IsProcessing, or when a
        ' server timeout calls HandleTimeout.
        While _IsProcessing
            Application.DoEvents()
        End While
        ' Only messages beginning with "Error" or "Job launched: " open a message box; the status
        ' line shows _StatusMessage in either case.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If
        'Finally run the remaining logic on this form after processing the job.
        CheckJobComplete()
        'Refresh the Recently Submitted Jobs list
        SetJobHistoryMenuState(tsmRecentJobs)
        ' Detaches both handlers so later traffic on the shared callback object is not routed to
        ' this form.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
    End Sub

    ''' <summary>
    ''' Checks run in order and the first failure wins: if Sort By is blank, a bad SSN field is not
    ''' reported. Each failure shows a message and tries to focus the field, and focus errors are
    ''' ignored.
    ''' </summary>
    Private Function CheckRCA620() As Boolean
        CheckRCA620 = True
        With RCA620
            'validate the Sort Selection
            If .qcboSortBy.Text = "" Then
                CheckRCA620 = False
                DisplayMsg("You must select the Sort Option.")
                Try
                    .qcboSortBy.Focus()
                Catch ex As Exception
                End Try
                Return False
            Else
                Dim startDate As Date = .qdpRetFrom.DateOnScreen
                Dim endDate As Date = .qdpRetTo.DateOnScreen
                ' The order check is skipped when either date is a zero date, so a single
                ' open-ended bound passes.
                If Not isZeroDate(startDate) AndAlso Not isZeroDate(endDate) AndAlso endDate < startDate Then
                    DisplayMsg("'To' date cannot be earlier than 'From' date.")
                    Try
                        .qdpRetFrom.Focus()
                    Catch ex As Exception
                    End Try
                    Return False
                ' An empty SSN field is allowed; any other length than 9 fails, for example a
                ' 5-character entry.
                ElseIf .mskSSN1.Text <> "" AndAlso .mskSSN1.Text.Length <> 9 Then
                    CheckRCA620 = False
                    DisplayMsg("if an ssn is entered, it must have 9 digits")
                    Try
                        .mskSSN1.Focus()
                    Catch ex As Exception
                    End Try
                    Return False
                ElseIf .mskSSN2.Text <> "" AndAlso .mskSSN2.Text.Length <> 9 Then
                    CheckRCA620 = False
                    DisplayMsg("if an ssn is entered, it must have 9 digits")
                    Try
                        .mskSSN2.Focus()
                    Catch ex As Exception
                    End Try
                    Return False
                ElseIf .mskSSN3.Text <> "" AndAlso .mskSSN3.Text.Length <> 9 Then
                    CheckRCA620 = False
                    DisplayMsg("if an ssn is entered, it must have 9 digits")
                    Try
                        .mskSSN3.Focus()
                    Catch ex As Exception
                    End Try
                    Return False
                ElseIf .mskSSN4.Text <> "" AndAlso .mskSSN4.Text.Length <> 9 Then
                    CheckRCA620 = False
                    DisplayMsg("if an ssn is entered, it must have 9 digits")
                    Try
                        .mskSSN4.Focus()
                    Catch ex As Exception
                    End Try
                    Return False
                ElseIf .mskSSN5.Text <> "" AndAlso .mskSSN5.Text.Length <> 9 Then
                    CheckRCA620 = False
                    DisplayMsg("if an ssn is entered, it must have 9 digits")
                    Try
                        .mskSSN5.Focus()
                    Catch ex As Exception
                    End Try
                    Return False
                End If
            End If
            Return True
        End With
    End Function

    ''' <summary>
    ''' Detaches both handlers and clears both flags, which releases both of Submit's wait loops.
    ''' Each removal is wrapped so a failure cannot stop the flags from being cleared.
    ''' </summary>
    Private Sub HandleTimeout(sender As Object)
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

    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' Setting _IsProcessing before clearing _IsSearching means Submit moves straight from its
        ' first loop into the second instead of finishing early.
        _IsProcessing = True
        _IsSearching = False
        Dim strJobScriptLine As String
        Dim intLength As Integer
        Dim intJobScriptLines As Double
        Dim intJobScriptCounter As Double


        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            ' Statuses 00 and 01 for command 01/01 are accepted with no action; 02
                            ' and 03 end processing with an error that includes the combined code.
                            Case "00", "01"
                            Case "02", "03"
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
            Case "03" 'job script data
                Select Case MH.strOption
                    Case "00"
                        ' A reply whose first four characters are blank counts as a failed launch.
                        ' Otherwise the first 10 characters, trimmed, become the job number; for
                        ' example "J12345    …" gives "J12345".
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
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
                                ' The chunk width depends on the sending proxy's data type: 72
                                ' characters for "MPE", otherwise 128. The sender must be a
                                ' TELTANORSocketProxy or the cast throws.
                                If CType(sender, TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy).ServerDataType = "MPE" Then
                                    intLength = 72
                                Else
                                    intLength = 128
                                End If
                                ' Rounds up to whole chunks. For example, 300 characters at width
                                ' 128 give 300 \ 128 = 2 with remainder 44, so 3 lines; the last
                                ' Mid call returns just the 44 remaining characters.
                                intJobScriptLines = strInfo.Length \ intLength
                                If strInfo.Length Mod intLength <> 0 Then
                                    intJobScriptLines += 1
                                End If

                                ' Sets the upper bound to lines plus entries. After Submit's
                                ' reset, 3 lines give bound 3: indexes 0 to 2 are filled, and slot
                                ' 3 stays empty until the next block writes there.
                                ReDim Preserve holdJobScript(CInt(intJobScriptLines) + intJobScriptEntries)

                                For intJobScriptCounter = 1 To intJobScriptLines
                                    strJobScriptLine = getJobScriptLine(Mid(strInfo, 1 + (CInt(intJobScriptCounter) - 1) * intLength, intLength))
                                    holdJobScript(CInt(intJobScriptCounter - 1) + intJobScriptEntries) = strJobScriptLine
                                Next intJobScriptCounter

                                intJobScriptEntries = intJobScriptEntries + CInt(intJobScriptLines)

                            ' Any other status ends processing and detaches the handlers.
                            Case Else
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                        End Select
                End Select
        End Select
    End Sub

    Private Function getJobScriptLine(ByVal s1 As String) As String
        getJobScriptLine = ""
        ' The comparison is against the trimmed chunk, so only a chunk of those four
        ' characters takes this branch. That line gets " !" and no line break. Every other line is
        ' trimmed and gets a leading space and a newline.
        If s1.Trim = "PACT" Then
            getJobScriptLine = getJobScriptLine & " !" & s1.Trim
        Else
            getJobScriptLine = getJobScriptLine & " " & s1.Trim & Environment.NewLine
        End If

    End Function

    Private Sub tlStrpBttnClear_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA620"
                RCA620.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(sender As Object, e As EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA620"
                SaveRCA620()
        End Select
    End Sub

    ''' <summary>
    ''' Slot layout: 0 is the report name fixed to 30 characters, 1 and 2 are the first characters
    ''' of the sort and comments choices, 3 is the district text, 4 to 8 are the five ret-sys
    ''' values, 9 is "P" or "N", 10 and 11 are CCYYMMDD dates, and 12 to 16 are the SSN fields fixed
    ''' to 9 characters. Slots 17 to 100 stay Nothing.
    ''' </summary>
    Public Sub SaveRCA620()
        Dim dataLine(100) As String
        With RCA620
            dataLine(0) = CoreRoutines.GetFixedLengthString(Trim(.qtxtReportName.Text), 30, " "c, True)
            ' Left takes the first character, and gives an empty code when a combo box has no
            ' text.
            dataLine(1) = Strings.Left(.qcboSortBy.Text, 1)
            dataLine(2) = Strings.Left(.qcbCommentsOption.Text, 1)
            dataLine(3) = .qcbDistricts.Text
            ' Array.Copy throws if GetRetSysValues returns fewer than five elements.
            Array.Copy(.GetRetSysValues, 0, dataLine, 4, 5)
            If .qchkMR87Flag.Checked Then
                dataLine(9) = "P"
            Else
                dataLine(9) = "N"
            End If
            dataLine(10) = getCCYYMMDDStringFromDate(.qdpRetFrom.DateOnScreen)
            dataLine(11) = getCCYYMMDDStringFromDate(.qdpRetTo.DateOnScreen)
            dataLine(12) = CoreRoutines.GetFixedLengthString(Trim(.mskSSN1.Text), 9, " "c, True)
            dataLine(13) = CoreRoutines.GetFixedLengthString(Trim(.mskSSN2.Text), 9, " "c, True)
            dataLine(14) = CoreRoutines.GetFixedLengthString(Trim(.mskSSN3.Text), 9, " "c, True)
            dataLine(15) = CoreRoutines.GetFixedLengthString(Trim(.mskSSN4.Text), 9, " "c, True)
            dataLine(16) = CoreRoutines.GetFixedLengthString(Trim(.mskSSN5.Text), 9, " "c, True)
        End With

        'save the data
        SaveData(dataLine)
    End Sub


    Private Sub tlStrpBttnRetrieve_Click(sender As Object, e As EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA620"
                RetrieveRCA620()
                BringToFront()
        End Select
    End Sub

    Private Sub RetrieveRCA620()
        Dim dataLine() As String
        dataLine = RetrieveData()
        ' Needs a non-empty preset with slot 0 set. It then reads slots 0 to 16, so a shorter
        ' array would throw.
        If dataLine IsNot Nothing AndAlso dataLine.Length <> 0 AndAlso dataLine(0) IsNot Nothing Then
            With RCA620
                .qtxtReportName.Text = Trim(dataLine(0))
                SelectItemByString(.qcboSortBy, dataLine(1), True, True, -1, -1)
                SelectItemByString(.qcbCommentsOption, dataLine(2), True, True, -1, -1)
                SelectItemByString(.qcbDistricts, Trim(dataLine(3)), True, True, -1, -1)
                Dim tmpdata(4) As String
                ' Copies slots 4 to 8 into a five-slot array so the ret-sys control receives
                ' exactly the values SaveRCA620 stored.
                Array.Copy(dataLine, 4, tmpdata, 0, 5)
                .UcRetSys1.SetValues(tmpdata)
                ' Only "P" checks the box; "N", or anything else, leaves it unchecked.
                .qchkMR87Flag.Checked = dataLine(9) = "P"
                .qdpRetFrom.Value = getDateFromCCYYMMDDString(dataLine(10))
                .qdpRetTo.Value = getDateFromCCYYMMDDString(dataLine(11))
                ' SSN values are restored as saved, including any space fill added by SaveRCA620.
                .mskSSN1.Text = dataLine(12)
                .mskSSN2.Text = dataLine(13)
                .mskSSN3.Text = dataLine(14)
                .mskSSN4.Text = dataLine(15)
                .mskSSN5.Text = dataLine(16)
            End With ' rca620
        End If
    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA620"
                SaveRCA620()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA620"
                RCA620.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        'start view script using singleton form 
        Try
            With JobScriptForm
                ' Joined with no separator because getJobScriptLine already ends each ordinary
                ' line with a newline. Any error while showing the form is ignored.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With

        Catch ex As Exception
        End Try
    End Sub

#Region " API Functions "

    ''' <summary>
    ''' Creates _SSManager, so it must run before any DisplayMsg call; Load calls it first.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        'set up right hand button and status strip
        _SSManager = New TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True,
                                     True, False,
                                     False, True,
                                     True, True,
                                     True, TELTANORStatusStripMode.NORMAL_MESSAGING_ONLY, DATA_FORM_MODE.UPDATE_MODE)
    End Sub

    ''' <summary>
    ''' True for Nothing, empty or spaces-only input, because RTrim leaves zero length in each case.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        BlankStringValue = False
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If
    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim lngCounter As Long
        Dim strT1 As String
        Dim strT2 As String
        Dim strT3 As String
        Dim lngP As Long
        Dim strP As String

        strT1 = strTitle
        strT2 = "TELTANOR/OASIS"
        strT3 = "Year: " & UserYear & " Dist: " & UserDiNo & " - " & RTrim(UserDiName)
        ' Centers the three parts in a 120-character title. For example, lengths 35, 14 and 30
        ' give (120 - 79) \ 2 = 20 spaces, used twice; when the total exceeds 120 the count is
        ' negative, the loop does not run, and no padding is added.
        lngP = (120 - (Len(strT1) + Len(strT2) + Len(strT3))) \ 2
        strP = ""
        For lngCounter = 1 To lngP Step 1
            strP = strP & " "
        Next lngCounter
        Text = strT1 & strP & strT3 & strP & strT2
    End Sub
#End Region

    ''' <summary>
    ''' Filled by ProcessReport and read by Submit after its wait loops end.
    ''' </summary>
    Private _ReportMessage As String
    Private _StatusMessage As String

    ''' <summary>
    ''' Shared, so it uses _RCA620form's selection and MyLinkNode rather than the calling
    ''' instance's. That node must be set, because its MasterFileID keys the preset.
    ''' </summary>
    Public Shared Sub SaveData(x() As String)
        Select Case _RCA620form.ReportSelection
            Case "RCA620"
                dataRCA620 = x
                SaveUserPreset(_RCA620form.MyLinkNode.MasterFileID, dataRCA620)
        End Select

    End Sub

    ''' <summary>
    ''' Returns Nothing for any selection other than "RCA620"; RetrieveRCA620 treats that as no
    ''' preset.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case _RCA620form.ReportSelection
            Case "RCA620"
                dataRCA620 = GetUserPreset(_RCA620form.MyLinkNode.MasterFileID)
                Return dataRCA620
        End Select
        Return Nothing
    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        ' Refreshes the recent-jobs item each time the File menu opens, so it reflects jobs
        ' submitted from other forms.
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        ' The grid is updated before the form is shown so it lists the latest jobs.
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub
End Class
