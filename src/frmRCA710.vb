' Runs the Initialize Employee Accumulators screen: it hosts a ucRCA710 control, checks its date
' range and submits its options as a job request through the job-menu socket proxy. Submit builds
' the request string from the control, sends it, and then pumps the message loop until
' ProcessReport or HandleTimeout, both called back by _SCBJobMenu, clear the shared _IsSearching
' and _IsProcessing flags. ProcessReport records the launched job number and gathers job-script
' chunks into holdJobScript, which the View Job Script menu shows later. Presets are saved and
' restored as a fixed-position string array keyed by the link node's MasterFileID.
' ReportSelection, set through LoadSelection before the form loads, decides which branches run,
' and only "RCA710" is handled.
Option Strict On
Option Explicit On

Imports TELTANORSystem.TELTANORNetBase

Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.GUI.Controls

Imports TELTANORSystem.ConstantsAndStructures

Public Class frmRCA710
    Inherits Form

#Region "class members"
    ''' <summary>
    ''' Shared wait flags for Submit. _IsSearching stays True until the first server reply or a
    ''' timeout. _IsProcessing stays True from that reply until an ending status, an error branch or
    ''' HandleTimeout. Being Shared, they are common to every instance of this form.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False
    Friend RCA710 As New ucRCA710
    Private Shared _ReportSelection As String

    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False

    Private _SSManager As TELTANORStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Job-script lines from the last submit, one chunk per element. Each element already ends in
    ''' its own line break, so the viewer joins them with no separator. Starts with two empty slots.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Number of script lines stored so far. ProcessReport writes each new batch starting at this
    ''' index.
    ''' </summary>
    Dim intJobScriptEntries As Integer
    Friend ReportName As String = ""
    ''' <summary>
    ''' Holds the last preset array saved or retrieved. Its positions match the layout written by
    ''' SaveRCA710.
    ''' </summary>
    Private Shared dataRCA710(100) As String

    Private _MyLinkNode As LinkNode
    Private Shared _PinkON As Boolean

    Private _ReportMessage As String
    Private _StatusMessage As String
    Private _DEFAULTDESC As String = "Initialize Employee Accumulators (RCA710)"

    ''' <summary>
    ''' The shared constructor subscribes once for the whole type. This keeps _PinkON in step when
    ''' highlighting is switched globally, so the Ctrl+H toggle starts from the current state.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

#End Region

#Region "Implementations"

#Region "Properties"
    Public Property MyLinkNode As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    ''' <summary>
    ''' The backing field is Shared and is stored and returned in upper case. A selection loaded as
    ''' "rca710" still matches the "RCA710" cases everywhere.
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
    Private Sub frmRCA710_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Passes True on close, paired with the False call at the end of Load that registers this
        ' form with its description.
        WindowMenu_Add(Me, "", True)

    End Sub

    Private Sub frmRCA710_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '   Initialize the Status strip manager object and format the default status strip
        SetUpStatusStrips()
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        tlStrpBttnSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tlStrpBttnSave.ToolTipText = "Save" & " [Ctrl+A]"
        tlStrpBttnRetrieve.Image = TELTANORGlobal.GetTELTANORIcon("icoOPEN24").ToBitmap
        tlStrpBttnRetrieve.ToolTipText = "Retrieve" & " [Ctrl+T]"
        tlStrpBttnClear.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
        tlStrpBttnClear.ToolTipText = "Clear Screen" & " [Shift+F1]"
        tlStrpBttnSubmit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXECUTE24").ToBitmap
        tlStrpBttnSubmit.ToolTipText = "Submit" & " [Ctrl+S]"
        tlStrpBttnPrtScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen" & " [F11]"
        tlStrpBttnClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tlStrpBttnClose.ToolTipText = "Close Form" & " [F12]"

        Call SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        Call SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)

        ' The control is added and the form sized only for the "RCA710" selection. The form is
        ' hidden while the control is added. Its size is the control's MySize plus 100 wide and
        ' 170 high, so a 600x400 control gives a 700x570 form.
        Select Case _ReportSelection
            Case "RCA710"
                With RCA710
                    .Left = 40
                    .Top = 80
                    Me.Visible = False
                    CType(Me, Form).Controls.Add(RCA710)
                    Me.Size = New Size(RCA710.MySize.Width + 100, RCA710.MySize.Height + 170)
                End With
                SetFormTitle("Initialize Employee Accumulators (RCA710)")
                GetRequiredFields()
        End Select
        SetJobHistoryMenuState(tsmRecentJobs)

        WindowMenu_Add(Me, Me.Description, False)

    End Sub

    Private Sub frmRCA710_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            CoreRoutines.SetupFormCaption(Me, Me.Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
            'An error Occured adding Titlebar
        End Try
    End Sub

    Private Sub frmRCA710_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        BringToFront()
    End Sub

    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+H flips highlighting of the fields registered in GetRequiredFields, starting from
        ' whatever state _PinkON currently holds.
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON = True Then
                Call RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                Call RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    Private Sub GetRequiredFields()
        ' Registers the control's required fields with the highlighter. The starting highlight
        ' state comes from the user setting, not from the last toggle.
        Dim f() As Control = RCA710.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, f)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON = True Then
            Call RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            Call RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    Public Shared Sub LoadSelection(ByVal selectTree As String)
        _RCA710form.ReportSelection = selectTree
    End Sub
    Friend Sub DisplayMsg(ByVal msg As String)
        Call _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSubmit.Click
        Call Submit()
    End Sub

    Private Sub Submit()
        Dim stringList As String
        stringList = ""

        ' The script buffer, its count and the viewer are reset so that a new submit never shows the
        ' previous job's script.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Dim rLvl As String
        Dim sLvl As String

        Dim dtStart As DateTime
        Dim ts As TimeSpan

        ' Validation and request building happen only for the known selection. RCA710.Send fills
        ' stringList, which becomes the payload of the server command below.
        Select Case ReportSelection
            Case "RCA710"
                If Not CheckRCA710() Then Exit Sub
                Call DisplayMsg("")
                RCA710.Send(stringList)
        End Select
        rLvl = "03"
        sLvl = "01"

        Select Case _ReportSelection
            Case "RCA710"
                rLvl = "03"
                sLvl = "01"
        End Select

        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Name

        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING

        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""

        __LastJobTime = Now
        __LastLinkNodeText = Me.Description

        ' Removing each handler before adding it keeps a second Submit from subscribing twice.
        ' Removing a handler that is not attached does nothing.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        Call DisplayMsg("Sending Request ...")
        ' The request goes out with report level "03" and sub-level "01". The replies arrive
        ' asynchronously through ProcessReport.
        _SocketProxyJobMenu.SendCommand(New TELTANORDataStructures.ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, rLvl, sLvl, "00", "Y", stringList))

        dtStart = Now
        ts = Now - dtStart
        ' Application.DoEvents lets the socket callbacks run on this thread while Submit waits.
        ' The loop ends when ProcessReport or HandleTimeout sets _IsSearching False. After 120
        ' seconds HandleTimeout is called here directly, which clears both flags.
        While _IsSearching
            Application.DoEvents()
            ts = Now - dtStart
            If ts.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                Call DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While
        ' This second wait has no time check of its own. It ends when ProcessReport reaches an
        ' ending status or an error branch, or when HandleTimeout runs.
        While _IsProcessing
            Application.DoEvents()
        End While

        ' _ReportMessage is empty unless ProcessReport set it. The "Error" and "Job launched: "
        ' prefixes written there choose between a critical and an informational box.
        If _ReportMessage <> "" Then
            Call DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If
        CheckJobComplete()
        SetJobHistoryMenuState(tsmRecentJobs)

        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    Private Function CheckRCA710() As Boolean
        Dim IsValid As Boolean = True

        With RCA710
            ' Fails only when both dates are filled in and To is earlier than From. For example,
            ' From on the 10th and To on the 1st of the same month fails. A blank date on either
            ' side always passes.
            If (Not isZeroDate(.qdpFromDatePaid.DateOnScreen)) AndAlso (Not isZeroDate(.qdpToDatePaid.DateOnScreen)) AndAlso (.qdpToDatePaid.DateOnScreen < .qdpFromDatePaid.DateOnScreen) Then
                DisplayMsg("'From' date must not be later than 'To' date")
                Try
                    .qdpFromDatePaid.Focus()
                Catch ex As Exception
                    'just don't let it crash
                End Try
                IsValid = False
            End If
        End With

        Return IsValid
    End Function

    ''' <summary>
    ''' Detaches both callbacks and releases both wait loops in Submit. It is used for the server
    ''' timeout event and for the 120-second local limit.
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
    ''' Dispatches on the reply header's command, option and status codes. Any reply first ends
    ''' Submit's first wait by clearing _IsSearching. Only the error and ending-status branches
    ''' clear _IsProcessing, so a successful launch keeps Submit waiting for the job script.
    ''' </summary>
    Protected Friend Sub ProcessReport(sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, strInfo As String, ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        _IsProcessing = True
        _IsSearching = False

        Dim strJobScriptLine As String
        Dim intCharPerLine As Integer
        Dim dblscriptLineCount As Double
        Dim intLine As Double

        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00", "01"
                            ' Status "02" or "03" on a command 01 / option 01 reply is an error.
                            ' The full code, such as "010102", is put into the message shown to
                            ' the user.
                            Case "02", "03"
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
            Case "03"
                Select Case MH.strOption
                    Case "00"
                        ' A reply whose first four characters are blank counts as a failed launch.
                        ' Otherwise the first ten characters, trimmed, are taken as the job
                        ' number.
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber '8/19/2019
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If
                        booServerResponse = True
                    Case "01"
                        Select Case MH.strStatus
                            Case "01"
                            Case "02"
                                'This is the region to handle a Job Script response.
                                'Each line is sent back to the client so that the line widths match the standard output.CPL width
                                If CType(sender, TELTANORSocketProxy).ServerDataType = "MPE" Then
                                    intCharPerLine = 72
                                Else
                                    intCharPerLine = 128
                                End If

                                ' This is whole-number division, and the next line adds one when
                                ' there is a remainder. For an exact multiple, such as 144
                                ' characters at 72 per line, the count is 2 and no extra line is
                                ' added.
                                dblscriptLineCount = strInfo.Length \ intCharPerLine
                                If (strInfo.Length Mod intCharPerLine) <> 0 Then dblscriptLineCount += 1

                                ' The upper bound grows by the new line count, so one spare slot
                                ' stays at the end. For example, 150 characters at 72 per line
                                ' gives 3 lines: from 0 entries the array goes to bound 3 and
                                ' slots 0 to 2 are filled. A following 100 characters gives 2
                                ' lines, bound 5, and fills slots 3 and 4.
                                ReDim Preserve holdJobScript(CInt(dblscriptLineCount) + intJobScriptEntries)

                                For intLine = 1 To dblscriptLineCount
                                    ' Mid takes each fixed-width slice, and the last slice may be
                                    ' shorter. Each slice is formatted by getJobScriptLine before
                                    ' it is stored.
                                    strJobScriptLine = getJobScriptLine(Mid(strInfo, 1 + (CInt(intLine) - 1) * intCharPerLine, intCharPerLine))
                                    holdJobScript(CInt(intLine - 1) + intJobScriptEntries) = strJobScriptLine
                                Next intLine

                                intJobScriptEntries += CInt(dblscriptLineCount)
                            ' Any status other than "01" or "02" ends the script stream, detaches
                            ' the callbacks and releases Submit's second wait.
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
    ''' Formats one fixed-width chunk of the job script for the viewer, which joins the chunks with
    ''' no separator.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim strText As String
        strText = ""
        ' A chunk equal to "PACT" once trimmed gets " !PACT" with no line break. Every other chunk is trimmed,
        ' given a leading space and ends with a newline.
        If s1.Trim = "PACT" Then
            strText = strText & " !" & s1.Trim
        Else
            strText = strText & " " & s1.Trim & Environment.NewLine
        End If
        Return strText
    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA710"
                RCA710.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        Call TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA710"
                SaveRCA710()
        End Select
    End Sub

    ''' <summary>
    ''' Preset layout, which RetrieveRCA710 must read back at the same positions. Slot 0 is the
    ''' accumulators flag, 1 the substitute-data flag, 2 the district text, 3 to 7 the five RetSys
    ''' values, 8 to 17 the ten RetAC values, 18 and 19 the From and To dates, and 20 to 24 the five
    ''' SSN fields. Slots 25 to 100 are left empty.
    ''' </summary>
    Public Sub SaveRCA710()
        Dim xRCA710(100) As String

        With RCA710
            xRCA710(0) = .qchkInitializeAccumulators.Checked.ToString
            xRCA710(1) = .qchkInitializeSubstituteData.Checked.ToString
            xRCA710(2) = .qcbDistricts.Text

            ' Array.Copy throws if either getter returns fewer values than the count copied here
            ' (5 and 10).
            Array.Copy(.GetRetSysValues(), 0, xRCA710, 3, 5)
            Array.Copy(.GetRetACValues(), 0, xRCA710, 8, 10)

            xRCA710(18) = .qdpFromDatePaid.DateOnScreen.ToShortDateString
            xRCA710(19) = .qdpToDatePaid.DateOnScreen.ToShortDateString

            xRCA710(20) = Trim(.mskSSN1.Text)
            xRCA710(21) = Trim(.mskSSN2.Text)
            xRCA710(22) = Trim(.mskSSN3.Text)
            xRCA710(23) = Trim(.mskSSN4.Text)
            xRCA710(24) = Trim(.mskSSN5.Text)

        End With
        Call SaveData(xRCA710)
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA710"
                RetrieveRCA710()
                BringToFront()
        End Select
    End Sub

    Private Sub RetrieveRCA710()
        ' The guard covers a missing preset, an empty array and an unset first slot. Anything else
        ' is assumed to follow the SaveRCA710 layout.
        Dim xRCA710() As String = RetrieveData()
        If xRCA710 Is Nothing OrElse xRCA710.Length = 0 OrElse xRCA710(0) Is Nothing Then Exit Sub

        With RCA710
            ' The flags were saved with Boolean.ToString, so "True" and "False" convert straight
            ' back.
            .qchkInitializeAccumulators.Checked = CType(xRCA710(0), Boolean)
            .qchkInitializeSubstituteData.Checked = CType(xRCA710(1), Boolean)
            'check to see if district is active- if it is not then the preset wont be retrieved
            SelectItemByString(.qcbDistricts, xRCA710(2), True, True, -1, -1)

            Dim hold1(4) As String
            Dim hold2(9) As String
            Array.Copy(xRCA710, 3, hold1, 0, 5)
            .SetRetSysValues(hold1)
            Array.Copy(xRCA710, 8, hold2, 0, 10)
            .SetRetACValues(hold2)

            ' A stored value that is not a date, or is a zero date, clears the picker instead of
            ' setting it.
            If IsDate(xRCA710(18)) AndAlso Not isZeroDate(xRCA710(18)) Then
                .qdpFromDatePaid.Value = CDate(xRCA710(18))
            Else
                .qdpFromDatePaid.ClearDate()
            End If
            If IsDate(xRCA710(19)) AndAlso Not isZeroDate(xRCA710(19)) Then
                .qdpToDatePaid.Value = CDate(xRCA710(19))
            Else
                .qdpToDatePaid.ClearDate()
            End If

            .mskSSN1.Text = Trim(xRCA710(20))
            .mskSSN2.Text = Trim(xRCA710(21))
            .mskSSN3.Text = Trim(xRCA710(22))
            .mskSSN4.Text = Trim(xRCA710(23))
            .mskSSN5.Text = Trim(xRCA710(24))
        End With
    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Call Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA710"
                SaveRCA710()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA710"
                RCA710.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Call Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        Call TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Call Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm
                ' Each stored line already carries its own break, so joining with "" rebuilds the
                ' script. Errors while showing the viewer are ignored.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "methods"

#Region "NEW methods"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        Call _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Process, TELTANOREnumerations.DATA_FORM_MODE.Initial)
    End Sub

    ''' <summary>
    ''' Returns True when the value is empty or contains only trailing spaces. RTrim removes spaces
    ''' from the right end only.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        Dim Result As Boolean = False
        Dim LenStrValue As Integer

        LenStrValue = Len(RTrim(strValue))
        If LenStrValue < 1 Then
            Result = True
        End If
        Return Result
    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim intI As Long
        Dim strSys As String
        Dim strDist As String
        Dim strSpace As String
        Dim lngWidth As Long

        strSys = "TELTANOR/OASIS"
        '   need to substract length of text + blank space on each side
        strDist = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)
        ' Pads the caption to about 120 characters, putting half the spare width on each side of
        ' the district text. For example, a 40-character title, the 14-character system name and a
        ' 30-character district part leave 36, so each gap gets 18 spaces. If the width comes out
        ' negative, the loop adds no spaces.
        lngWidth = 120 - (Len(strTitle) + Len(strSys) + Len(strDist))
        lngWidth = lngWidth \ 2

        strSpace = ""
        For intI = 1 To lngWidth
            strSpace = strSpace & " "
        Next intI

        Text = strTitle & strSpace & strDist & strSpace & strSys
    End Sub

    ''' <summary>
    ''' Stores the array and saves it as the user preset for the current link node's MasterFileID.
    ''' Any other selection saves nothing.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        Select Case _RCA710form.ReportSelection
            Case "RCA710"
                dataRCA710 = x
                SaveUserPreset(_RCA710form.MyLinkNode.MasterFileID, dataRCA710)
        End Select
    End Sub

    ''' <summary>
    ''' Loads the user preset for the current link node's MasterFileID. For any selection other than
    ''' "RCA710" it returns Nothing, which RetrieveRCA710 treats as no preset.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case _RCA710form.ReportSelection
            Case "RCA710"
                dataRCA710 = GetUserPreset(_RCA710form.MyLinkNode.MasterFileID)
                Return dataRCA710
        End Select
        Return Nothing
    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmRecentJobs.Click
        '4/22/2014 Initialize the form object.
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    ''' <summary>
    ''' Falls back to the fixed default text when no link node has been assigned. Otherwise it
    ''' returns the node's trimmed description, which is used for the window menu and the job
    ''' history.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function
#End Region

#End Region
End Class
