' Windows form that collects the options for report RCA630 through an embedded ucRCA630 control,
' saves and restores them as user presets, and submits the job to a server over the job-menu
' socket proxy. Submit validates the sort option, builds the job text, attaches ProcessReport and
' HandleTimeout to the callback object, and sends command 03 option 01. It then pumps messages
' until a reply or a 120-second limit clears _IsSearching. ProcessReport records the launched job
' number or an error text for Submit to show, and it gathers job-script chunks into the shared
' holdJobScript array that the View Job Script menu displays. Load, clear, save and retrieve act
' only when ReportSelection is "RCA630", which LoadSelection must set first.
Option Explicit On
Option Strict On

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Public Class frmRCA630

    '-------------------------------------------------------------------------------
    ' Purpose   :   Interface for report RCA630 (Employees Missing from Control File List)
    '-------------------------------------------------------------------------------

    '*****************************Form Variables************************************
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' _IsSearching and _IsProcessing are Shared, so every instance sees the same values. Submit's
    ''' wait loops spin on them, and only ProcessReport and HandleTimeout clear them.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    ''' <summary>
    ''' The embedded report control, placed at 40,80 by Load; validation, clearing and presets all
    ''' read or write its fields.
    ''' </summary>
    Friend RCA630 As New ucRCA630

    ''' <summary>
    ''' Stored already upper-cased by the ReportSelection setter, which is why Load and Submit can
    ''' compare the raw field with "RCA630".
    ''' </summary>
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False

    Private _SSManager As TELTANORStatusStripManager
    Friend errorMsg As String

    ''' <summary>
    ''' Shared job-script buffer: Submit resets it to two empty slots, ProcessReport appends
    ''' formatted lines after the intJobScriptEntries already stored, and the View Job Script menu
    ''' joins it.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Count of script lines stored so far; it is the write offset for the next batch, and each
    ''' Submit resets it to zero.
    ''' </summary>
    Private intJobScriptEntries As Integer

    Friend ReportName As String = ""

    ''' <summary>
    ''' Shared copy of the last saved or retrieved preset array, assigned in SaveData and
    ''' RetrieveData.
    ''' </summary>
    Private Shared dataRCA630(100) As String

    Private _MyLinkNode As LinkNode

    ''' <summary>
    ''' Highlight state shared by all instances; the shared constructor keeps it in step with
    ''' RequiredFieldsHighlighter.PinkChanged, and Ctrl+H and GetRequiredFields also set it.
    ''' </summary>
    Private Shared _PinkON As Boolean

    ''' <summary>
    ''' Filled by ProcessReport and read by Submit after the wait loops: _ReportMessage chooses the
    ''' message box and _StatusMessage goes to the status strip.
    ''' </summary>
    Private _ReportMessage As String
    Private _StatusMessage As String

    ''' <summary>
    ''' Runs once per type, before any instance exists, so the PinkChanged subscription is made a
    ''' single time; it is never removed here.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

    Public Property MyLinkNode As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    '***************************Form properties***********************************
    Friend Property ReportSelection() As String
        Get
            ' Throws a NullReferenceException if LoadSelection was never called, because
            ' _ReportSelection starts as Nothing.
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper
        End Set
    End Property

    '*************************Form Control Events*********************************
    Private Sub SetupIcons()
        Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        ' Setup menus
        SetupMenuAndButton(tsmSavePresets, tlStrpBttnSave, "icoDISJ24")
        SetupMenuAndButton(tsmRetrievePresets, tlStrpBttnRetrieve, "icoOPEN24")
        SetupMenuAndButton(tsmClearScreen, tlStrpBttnClear, "icoERASE24")
        SetupMenuAndButton(tsmSubmit, tlStrpBttnSubmit, "icoEXECUTE24")
        SetupMenuAndButton(tsmClose, tlStrpBttnClose, "icoEXITS24")
        SetupMenuAndButton(tsmPrintScreen, tlStrpBttnPrtScreen, "icoPRINTSCREEN24")
        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24")
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24")
    End Sub

    Private Sub frmRCA630_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmRCA630_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim _Size As Size

        SetUpStatusStrips()

        SetupIcons()

        Select Case _ReportSelection
            Case "RCA630"

                With RCA630
                    .Left = 40
                    .Top = 80
                End With

                Me.Visible = False

                Me.Controls.Add(RCA630)

                ' The form is the control's size plus a margin; for example, a 600 by 400 control
                ' gives a 700 by 570 form.
                _Size = ucRCA630.MySize
                Me.Size = New Size(_Size.Width + 100, _Size.Height + 170)

                SetFormTitle("Employees Missing from Control File List (RCA630)")
                ' Runs after the control is added, so the highlighter receives fields that are
                ' already on the form.
                GetRequiredFields()
        End Select

        SetJobHistoryMenuState(tsmRecentJobs)

        WindowMenu_Add(Me, Me.Description)
    End Sub

    Private Sub frmRCA630_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            ' Errors from caption setup are swallowed so that painting continues.
            CoreRoutines.SetupFormCaption(Me, Me.Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
        End Try

    End Sub

    Private Sub frmRCA630_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    Private Sub Form_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+H flips the shared flag and applies or removes highlighting on this form to match
        ' it.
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
    ''' Registers the control's required fields with RequiredFieldsHighlighter, then takes the
    ''' starting highlight state from SettingsAutoHighlightRequiredFields.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim _Required() As System.Windows.Forms.Control = RCA630.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, _Required)

        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    'This must be called by the Class Module to Load the requested TreeView
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        ' Writes through the ReportSelection setter of _RCA630form, so the value is upper-cased; a
        ' Nothing argument throws there.
        _RCA630form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    '*********************************Menu Controls*******************************
    Private Sub tlStrpBttnSubmit_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. It validates, sends, and then runs two Application.DoEvents loops, so
    ''' other UI events can be handled while it waits for the callback.
    ''' </summary>
    Private Sub Submit()
        Dim _JobInfo As String = ""

        intJobScriptEntries = 0
        ' Resets the shared script buffer to two empty slots so that lines from the previous job
        ' are dropped.
        ReDim holdJobScript(1)

        'Clear JobScript holding variable
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA630"

                ' Stops before anything is sent when the sort option is empty; CheckRCA630 has
                ' already written the status message.
                If Not CheckRCA630() Then
                    Exit Sub
                End If
                DisplayMsg("")

                ' _JobInfo starts empty, is passed to ucRCA630.Send, and later becomes the last
                ' argument of ServerCommandInfo.
                ucRCA630.Send(_JobInfo)

        End Select

        ' The switch below sets the same 03/01 pair for RCA630, so these defaults also apply to
        ' any other selection.
        Dim _CMD As String = "03"
        Dim _Option As String = "01"

        Select Case _ReportSelection
            Case "RCA630"
                _CMD = "03"
                _Option = "01"

        End Select

        '---------------------------------------------------------------------------------
        'Setup ServerCommandInfo structure
        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()

        ' Raised before sending; the first loop below waits until ProcessReport or HandleTimeout
        ' clears it.
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        __LastJobTime = Now()
        __LastLinkNodeText = Me.Description

        'NOTE: Passing to the Socket Proxy that is Private and passing an instance of the socket callback
        'This is so that we can tell which callback event to get the data to.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")

        _SocketProxyJobMenu.SendCommand(New ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, _CMD, _Option, "00", "Y", _JobInfo))


        Dim _Start As Date
        Dim _TimeSpan As TimeSpan
        _Start = Now()
        _TimeSpan = Now() - _Start

        ' Elapsed time is measured from _Start. At 120 seconds HandleTimeout clears _IsSearching,
        ' so that pass posts the timeout message and then ends the loop.
        While _IsSearching
            Application.DoEvents()
            _TimeSpan = Now() - _Start
            If _TimeSpan.TotalSeconds >= 120 Then
                HandleTimeout()
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While

        'NOTE: Waits for the Report to finish processing
        'This is just in case the message pump overlaps if the report has a lot of data.
        While _IsProcessing
            ' Keeps pumping until ProcessReport or HandleTimeout clears _IsProcessing, so the
            ' messages below are read only after the reply has been handled.
            Application.DoEvents()
        End While

        ' An empty _ReportMessage, as after a timeout, shows no box. Otherwise the prefix picks
        ' the icon: "Error" gives a critical box and "Job launched: " gives an information box.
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

        ' Handlers are detached after every submit, whether or not ProcessReport or HandleTimeout
        ' already removed them.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
    End Sub

    ''' <summary>
    ''' Returns False and focuses the sort combo when its text is empty; a focus failure is ignored,
    ''' so the status message still stands.
    ''' </summary>
    Private Function CheckRCA630() As Boolean
        With RCA630

            If .qcboSortBy.Text = "" Then
                DisplayMsg("You must select the Sort Option.")
                Try
                    .qcboSortBy.Focus()

                Catch ex As Exception
                End Try

                Return False
            End If

        End With

        Return True
    End Function

    ''' <summary>
    ''' Submit's own 120-second check also calls this, hence the optional sender. Clearing both
    ''' flags releases both wait loops in Submit.
    ''' </summary>
    Private Sub HandleTimeout(Optional ByVal sender As Object = Nothing)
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
    ''' Callback for server replies. It clears _IsSearching at once, which ends Submit's first wait
    ''' loop, and sets _IsProcessing while the reply is handled. Results go back through the message
    ''' fields, holdJobScript, intJobScriptEntries and the shared last-job values.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        Dim strJobScriptLine As String
        Dim intLineLength As Integer
        Dim i, intLines As Double

        _IsProcessing = True
        _IsSearching = False

        Select Case MH.strCmd
            Case "01" 'Launch Job --------------------------------------------------------------------------------
                Select Case MH.strOption
                    Case "01"
                        'strStatus = 00 -OK
                        'strStatus = 01 -Empty
                        'strStatus = 02 -Not Empty
                        'strStatus = 03 -Timed Out
                        Select Case MH.strStatus
                            ' Statuses 00 and 01 need no action here.
                            Case "00", "01"

                            Case "02", "03"
                                ' The code joins the three header fields; for example, command 01,
                                ' option 01 and status 02 give "(code:010102)".
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage

                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select
                End Select

            Case "03" 'Job Script --------------------------------------------------------------------------------
                Select Case MH.strOption
                    Case "00"
                        'First 4 digits are Job#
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
                        ' booServerResponse is set on both branches before returning.
                        booServerResponse = True

                        Exit Sub

                    Case "01"
                        Select Case MH.strStatus
                            Case "01"
                                'empty
                                'RMC011- Do nothing...

                            Case "02"
                                ' Chunk width depends on the sending proxy: 72 characters for
                                ' "MPE" data and 128 otherwise. The cast requires sender to be a
                                ' TELTANORSocketProxy.
                                If CType(sender, TELTANORSocketProxy).ServerDataType = "MPE" Then
                                    intLineLength = 72
                                Else
                                    intLineLength = 128
                                End If

                                ' Line count is a ceiling division: 200 characters at width 72
                                ' give 200 \ 72 = 2 with remainder 56, so 3 lines.
                                intLines = strInfo.Length \ intLineLength
                                If strInfo.Length Mod intLineLength <> 0 Then
                                    intLines += 1
                                End If

                                ' ReDim takes an upper bound and Preserve keeps earlier lines.
                                ' With 3 new lines after 2 stored, the bound is 5 and indices 2 to
                                ' 4 are written.
                                ReDim Preserve holdJobScript(CInt(intLines) + intJobScriptEntries)

                                For i = 1 To intLines
                                    ' Mid takes the i-th chunk starting at 1 + (i-1)*width; the
                                    ' last chunk may be shorter, such as characters 145 to 200 in
                                    ' the 200-character example.
                                    strJobScriptLine = getJobScriptLine(Mid(strInfo, 1 + ((CInt(i) - 1) * intLineLength), intLineLength))
                                    holdJobScript(CInt(i - 1) + intJobScriptEntries) = strJobScriptLine
                                Next

                                ' Advancing the offset lets later "02" replies append after this
                                ' batch.
                                intJobScriptEntries += CInt(intLines)

                            Case Else
                                'time out
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select
                End Select

            Case Else
                Exit Sub

        End Select

    End Sub

    ''' <summary>
    ''' Formats one chunk for holdJobScript; the View Job Script menu joins entries with no
    ''' separator, so the trailing newline added here is what splits the lines.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim s2 As String = ""

        ' The test runs after trimming, so only a chunk that is "PACT" becomes " !PACT",
        ' with no line break. Every other chunk gets a leading space and a trailing newline.
        If s1.Trim = "PACT" Then
            s2 += " !" + s1.Trim()
        Else
            s2 += " " + s1.Trim + Environment.NewLine
        End If

        Return s2
    End Function

    Private Sub tlStrpBttnClear_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA630"
                RCA630.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(sender As Object, e As EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(Me)
    End Sub

    Private Sub tlStrpBttnSave_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA630"
                SaveRCA630()
        End Select
    End Sub

    ''' <summary>
    ''' Preset layout, shared with RetrieveRCA630: slot 0 is the report name, 1 the first character
    ''' of the sort option, 2 the district text, 3 to 7 the five RetSys values and 8 to 12 the five
    ''' PayCode values. The remaining slots of the 101 stay Nothing, and Array.Copy throws if either
    ''' source has fewer than five entries.
    ''' </summary>
    Public Sub SaveRCA630()
        Dim _Data(100) As String
        Dim _RetSys() As String
        Dim _PayCode() As String


        With RCA630
            _RetSys = RCA630.GetRetSysValues

            _PayCode = RCA630.GetPayCodeValues

        End With

        Array.Copy(_RetSys, 0, _Data, 3, 5)
        Array.Copy(_PayCode, 0, _Data, 8, 5)

        _Data(0) = Trim(RCA630.qtxtReportName.Text)
        _Data(1) = Strings.Left(RCA630.qcboSortBy.Text, 1)
        _Data(2) = RCA630.qcbDistricts.Text
        SaveData(_Data)

    End Sub

    Private Sub tlStrpBttnRetrieve_Click(sender As Object, e As EventArgs) Handles tlStrpBttnRetrieve.Click, tsmRetrievePresets.Click
        Select Case ReportSelection
            Case "RCA630"
                RetrieveRCA630()
                Me.BringToFront()
        End Select
    End Sub

    Private Sub RetrieveRCA630()
        Dim _Data() As String
        Dim _RetSysBoxes(4) As String
        Dim _PayCodeBoxes(4) As String

        _Data = RetrieveData()


        ' A missing or empty preset, or one without a report name, leaves the form unchanged. A
        ' stored array with fewer than 13 entries makes the Array.Copy calls below throw.
        If _Data Is Nothing OrElse _Data.Length = 0 OrElse _Data(0) Is Nothing Then
            Exit Sub
        End If

        With RCA630
            .qtxtReportName.Text = Trim(_Data(0))
            ' Only the first character of the sort option was saved, so the combo is matched from
            ' that one-character string.
            SelectItemByString(.qcboSortBy, Trim(_Data(1)), True)
            SelectItemByString(.qcbDistricts, Trim(_Data(2)), True)

            ' Slots 3 to 7 and 8 to 12 fill the two five-element box arrays, mirroring SaveRCA630.
            Array.Copy(_Data, 3, _RetSysBoxes, 0, 5)
            Array.Copy(_Data, 8, _PayCodeBoxes, 0, 5)

            .SetRetSysValues(_RetSysBoxes)
            .SetPayCodeValues(_PayCodeBoxes)

        End With

    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmClose.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmSavePresets.Click
        Select Case ReportSelection
            Case "RCA630"
                SaveRCA630()
        End Select

    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmClearScreen.Click
        Select Case ReportSelection
            Case "RCA630"
                RCA630.ClearField()
        End Select

    End Sub

    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmSubmit.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tsmPrintScreen.Click
        TELTANORFormPrinter.PrintForm(Me)
    End Sub

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm
                ' Join adds no separator, so line breaks come only from those getJobScriptLine
                ' appended; failures while showing the form are ignored.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With

        Catch ex As Exception
        End Try

    End Sub
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    '*********************************Form Procedures*****************************
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)

        With _SSManager
            .SetUpStatusStrips(True, True, True, False, False,
            True, True, True, True,
            TELTANORStatusStripMode.Main, DATA_FORM_MODE.ADD_MODE)
        End With

    End Sub

    ''' <summary>
    ''' True for Nothing, an empty string or a string of spaces only, since RTrim drops trailing
    ''' spaces and Len of Nothing is 0; any non-space character makes it False.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        ' Determine if no data is entered.
        BlankStringValue = False
        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If

    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        ' Set the top center section of the form with
        ' the form name, program and district.
        Dim strMsg1 As String
        Dim strMsg2 As String
        Dim strMsg3 As String
        Dim lngSpaces As Long
        Dim i As Long
        Dim strSpaces As String = ""

        strMsg1 = "TELTANOR/OASIS"
        strMsg2 = "Year: " & UserYear & " Dist: " & UserDiNo & " - " & RTrim(UserDiName)
        strMsg3 = strTitle
        ' Centres the title by putting half of what is left of 120 characters into each gap. With
        ' a 49-character title, the 14-character product name and a 37-character district part,
        ' (120 - 100) \ 2 gives 10 spaces per gap. If the parts exceed 120, the loop runs zero
        ' times and no padding is added.
        lngSpaces = (120 - (Len(strMsg3) + Len(strMsg1) + Len(strMsg2))) \ 2
        For i = 1 To lngSpaces
            strSpaces = strSpaces & " "
        Next
        Me.Text = strMsg3 & strSpaces & strMsg2 & strSpaces & strMsg1
    End Sub

    ''' <summary>
    ''' Works on the shared _RCA630form instance, so its ReportSelection and MyLinkNode must be set;
    ''' a Nothing MyLinkNode throws when MasterFileID is read. The array is kept by reference in
    ''' dataRCA630 and saved under that MasterFileID.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        Select Case _RCA630form.ReportSelection
            Case "RCA630"
                dataRCA630 = x

                SaveUserPreset(_RCA630form.MyLinkNode.MasterFileID, dataRCA630)
        End Select

    End Sub

    ''' <summary>
    ''' For an RCA630 selection, returns the preset stored under the node's MasterFileID and also
    ''' keeps it in dataRCA630; any other selection returns Nothing, which RetrieveRCA630 treats as
    ''' no preset.
    ''' </summary>
    Public Shared Function RetrieveData() As String()

        Select Case _RCA630form.ReportSelection
            Case "RCA630"
                dataRCA630 = GetUserPreset(_RCA630form.MyLinkNode.MasterFileID)

                Return dataRCA630
        End Select

        Return Nothing

    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        SetJobHistoryMenuState(tsmRecentJobs)
    End Sub
    '*********************************Form Procedures*****************************
    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    Private _DEFAULTDESC As String = "Employees Missing from Control File List (RCA630)"

    ''' <summary>
    ''' Used for the caption and the window menu: the trimmed link-node description when a node is
    ''' assigned, otherwise the RCA630 default text.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If

    End Function

End Class
