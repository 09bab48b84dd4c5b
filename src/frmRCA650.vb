' Runs the RCA650 report request screen. It hosts a ucRCA650 control, checks and packs its fields,
' sends a job-launch command through the shared job-menu socket proxy, then pumps messages until
' the server answers or two minutes pass. ProcessReport is the socket callback and talks to Submit
' only through the shared _IsSearching, _IsProcessing and message fields, so Submit registers it
' before sending and removes it afterwards. Job script lines streamed back by the server build up
' in the shared holdJobScript array for the view menu. User presets are saved and retrieved as a
' fixed-position string array keyed by the link node's MasterFileID.
Imports System.Windows.Forms
Imports QSSSystem.ConstantsAndStructures.QSSDataStructures
Imports QSSSystem.GUI.Controls
Imports QSSSystem.QSSNetBase
Imports QSSSystem.QSSNetBase.CoreRoutines
Imports QSSSystem.QSSNetBase.QSSClass
Imports QSSSystem.QSSNetBase.QSSForms
Imports QSSSystem.QSSNetBase.QSSGlobal
Imports QSSSystem.QSSNetBase.QSSSocketProxy
Imports QSSSystem.QSSNetDatabases.OASISDBS
Imports TELTANORSystem.TELTANORNetBase.RequiredFieldsHighlighter

Public Class frmRCA650

#Region "Class Level Vars"

    ''' <summary>
    ''' Shared wait flag: Submit sets it before sending, and ProcessReport or HandleTimeout clears
    ''' it to end Submit's first loop.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Shared wait flag: ProcessReport sets it on any response, and only its error branches or
    ''' HandleTimeout clear it, ending Submit's second loop.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    Friend RCA650 As New ucRCA650 'user control variable for hrctes
    ''' <summary>
    ''' Shared, so a value set through LoadSelection on one instance is what every instance's Load
    ''' and Submit see.
    ''' </summary>
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As QSSStatusStripManager
    Friend errorMsg As String
    ''' <summary>
    ''' Job script text lines, each already ending in its own separator. Submit resets it to two
    ''' empty slots and ProcessReport grows it as lines arrive.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Number of holdJobScript slots filled so far, and the index where the next batch of script
    ''' lines starts.
    ''' </summary>
    Dim intJobScriptEntries As Integer

    Friend ReportName As String = ""

#End Region

#Region "Windows Form Designer generated code "

#End Region

#Region " Enumerated Types "

#End Region

#Region " Class Variables - Private and Protected "

    ''' <summary>
    ''' Last preset array saved or retrieved. RetrieveData stores into it and returns the same array
    ''' reference.
    ''' </summary>
    Private Shared dataRCA650(100) As String
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared highlight state, kept in step with RequiredFieldsHighlighter events and toggled
    ''' locally by Ctrl+H.
    ''' </summary>
    Private Shared _PinkON As Boolean


#End Region

#Region " Form Variables "

    Private _ReportMessage As String
    Private _StatusMessage As String

#End Region

    ''' <summary>
    ''' Subscribes once per type, not per form, because both the handler and _PinkON are shared.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub

#Region " Class Properties "

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

    Friend Property ReportSelection() As String
        Get
            ' Values are stored upper-cased and returned upper-cased, so a selection of "rca650"
            ' still matches the "RCA650" cases throughout the form.
            ReportSelection = _ReportSelection.ToUpper
        End Get
        Set(ByVal Value As String)
            _ReportSelection = Value.ToUpper
        End Set
    End Property

#End Region

#Region " Class Events "

#End Region

#Region " Class Methods and Functions - Public (Friend) "

#Region "Form Functions"


    Private Sub frmRCA650_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub


    ''' <summary>
    ''' Sets up toolbar images and tooltips, then sizes the form around the selected report's user
    ''' control. For example, a control of 600 by 400 gives a 700 by 570 form. Any selection other
    ''' than "RCA650" adds no control and registers no required fields.
    ''' </summary>
    Private Sub frmRCA650_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim drpLoadsize As Drawing.Size

        SetUpStatusStrips() 'Status strip setup for form.
        Me.Icon = GetQSSIcon("icoCONTACT24")

        'save toolstrip Icons
        tlStrpBttnSave.Image = GetQSSIcon("icoDISJ24").ToBitmap
        tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"

        tlStrpBttnRetrieve.Image = GetQSSIcon("icoOPEN24").ToBitmap
        tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"

        tlStrpBttnClear.Image = GetQSSIcon("icoERASE24").ToBitmap
        tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"

        tlStrpBttnSubmit.Image = GetQSSIcon("icoEXECUTE24").ToBitmap
        tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"

        tlStrpBttnPrtScreen.Image = GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"

        tlStrpBttnClose.Image = GetQSSIcon("icoEXITS24").ToBitmap
        tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        SetupMenuAndButton(tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        SetupMenuAndButton(ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)


        'load user control based on the select report
        Select Case _ReportSelection
            Case "RCA650"
                With Me.RCA650
                    .Left = 40
                    .Top = 80
                    ' The form is hidden while the control is added and the form resized.
                    Me.Visible = False
                    Me.Controls.Add(Me.RCA650)
                    drpLoadsize = ucRCA650.MySize
                    Me.Size = New Size(drpLoadsize.Width + 100, drpLoadsize.Height + 170)
                    SetFormTitle("Employee Substitute Data List (RCA650)")
                End With

                GetRequiredFields()
        End Select

        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)

        WindowMenu_Add(Me, Description(), False)

    End Sub


    Private Sub frmRCA650_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            ' Any exception from building the caption is swallowed so that painting goes on.
            SetupFormCaption(Me, Description(), GetDistrictString(), "QSS/OASIS")
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Form Control Functions"

    Private Sub frmRCA650_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub


    ''' <summary>
    ''' Ctrl+H flips the shared highlight state and repaints the required fields to match.
    ''' </summary>
    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        'Highlights required fields (Pink) mode with the CTRL+H key
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                HighlightRequiredFields(Me)
            Else
                UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Registers the control's required fields with the highlighter, then starts in the mode given
    ''' by the user setting and not the last toggle.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim requiredControls() As System.Windows.Forms.Control
        requiredControls = Me.RCA650.GetRequiredFields()
        RegisterForm(Me, requiredControls)

        _PinkON = SettingsAutoHighlightRequiredFields

        If _PinkON Then
            HighlightRequiredFields(Me)
        Else
            UnHighlightRequiredFields(Me)
        End If
    End Sub

#End Region

    Public Shared Sub LoadSelection(ByVal selectTree As String)
        'loads the selected report to the selection variable 
        EntryPoint._RCA650form.ReportSelection = selectTree
    End Sub

#End Region

#Region " Class Methods and Functions - Private and Protected "

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    ''' <summary>
    ''' Checks the input, sends the command, then blocks the UI thread in DoEvents loops until
    ''' ProcessReport or HandleTimeout clears the flags. It reports the result and finally unhooks
    ''' both handlers. A failed check returns before anything is sent or hooked.
    ''' </summary>
    Private Sub Submit()
        Dim strSubmit As String = ""
        Dim spnTimerDiff As TimeSpan
        Dim strCmd As String
        Dim strOpt As String
        Dim StartTime As Date

        ' Clears the script left over from the previous job so that view-job shows only this
        ' request's lines.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA650"
                If Not CheckRCA650() Then
                    Exit Sub

                End If
                DisplayMsg("")
                ' strSubmit starts empty and, after this call, is the payload sent with the
                ' command.
                Call ucRCA650.Send(strSubmit)
        End Select

        strCmd = "03"
        strOpt = "01"
        Select Case _ReportSelection
            Case "RCA650"
                strCmd = "03"
                strOpt = "01"
        End Select

        EntryPoint._SCBJobMenu._MyLocalName = "_SCBJobMenu"
        EntryPoint._SCBJobMenu._MyConsumerFormName = Me.Name
        EntryPoint._SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        EntryPoint._SCBJobMenu.ResetRecords()

        _IsSearching = True

        _ReportMessage = ""
        _StatusMessage = ""
        ' Recorded before sending so the job history has the time and description even if the
        ' server never answers.
        EntryPoint.__LastJobTime = Now
        EntryPoint.__LastLinkNodeText = Description()

        ' Removing before adding keeps a handler from being attached twice when Submit runs again.
        ' VB's RemoveHandler does nothing when the handler is not attached.
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")

        EntryPoint._SocketProxyJobMenu.SendCommand(New ServerCommandInfo(EntryPoint._SocketProxyJobMenu.TaskInfo, strCmd, strOpt, "00", "Y", strSubmit))

        StartTime = Now
        spnTimerDiff = Now - StartTime

        ' HandleTimeout clears _IsSearching, so after 120 seconds this loop ends on the next pass
        ' and the timeout message replaces the "Sending Request" status.
        Do While _IsSearching
            Application.DoEvents()
            spnTimerDiff = Now - StartTime
            If spnTimerDiff.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        Loop

        ' A response with a waiting status leaves _IsProcessing set, so this loop keeps pumping
        ' messages while further callbacks arrive.
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        ' Only the prefixes ProcessReport writes are told apart: "Error" gives a critical box,
        ' "Job launched: " an information box, and an empty message shows nothing.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)

            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If

        End If
        EntryPoint.CheckJobComplete()
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)

        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
    End Sub

    ''' <summary>
    ''' Returns False, shows a status message and moves focus to the sort box when no sort option is
    ''' chosen. Otherwise it returns True.
    ''' </summary>
    Private Function CheckRCA650() As Boolean
        'ADDED FOR SORTING
        CheckRCA650 = True
        With RCA650
            If .qcboSortBy.Text = "" Then
                CheckRCA650 = False
                DisplayMsg("You must select the Sort Option.")

                Try
                    .qcboSortBy.Focus()
                Catch ex As Exception

                End Try
                Exit Function
            End If
        End With
    End Function


    ''' <summary>
    ''' Ends both of Submit's wait loops at once by clearing both flags. The sender is not read,
    ''' which is why Submit can pass Nothing.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)

        ' Garbage collection
        Try : RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport : Catch ex As Exception : End Try
        Try : RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout : Catch ex As Exception : End Try

        _IsSearching = False
        _IsProcessing = False

    End Sub


    ''' <summary>
    ''' Socket callback, routed on the command, option and status codes in the message header. Any
    ''' call first ends Submit's search loop and starts its processing loop. The branches then
    ''' either set a result message, append script lines, or on errors unhook the handlers and clear
    ''' _IsProcessing.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As ServerRequestStatus)

        Dim strScriptLine As String
        Dim intLineLength As Integer
        Dim dblScriptLineCounts As Double
        Dim i As Double

        _IsProcessing = True
        _IsSearching = False

        Select Case MH.strCmd
            Case "01" ' LOGIN COMMAND RESPONSE
                Select Case MH.strOption
                    Case "01" ' SUBMIT REPORT
                        Select Case MH.strStatus
                            Case "00" ' STATUS: SERVER UP AND RUNNING
                            ' Statuses "00" and "01" change nothing, so _IsProcessing stays True
                            ' and Submit keeps waiting for later responses.
                            Case "01" ' STATUS: WAIT IN QUEUE

                            Case "02", "03" ' STATUS: ERROR IN JOB OR JOB COMPLETE
                                ' Display error message to user
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                ' Garbage collection
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

                                _IsProcessing = False

                                Exit Sub
                        End Select
                End Select

            Case "03" 'CMD: VIEW SELECTION RESPONSE
                Select Case MH.strOption
                    Case "00" ' CHECK JOB COMPLETION STATUS

                        ' Only the first four characters are tested. A non-blank start is taken as
                        ' a job number held in the first ten characters.
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then 'First four character are a space when no record
                            ' Display error message to user
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            ' Garbage collection
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False

                        Else

                            ' A result of "  A12345  rest" would store "A12345" as the last job
                            ' number.
                            EntryPoint.__LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & EntryPoint.__LastJobNumber
                            _ReportMessage = "Job launched: " & EntryPoint.__LastJobNumber
                        End If
                        ' Set on both the error path and the success path, so it marks that an
                        ' answer arrived, not that the job launched.
                        EntryPoint.booServerResponse = True

                    Case "01" ' PROCESS JOB STATUS RESPONSE
                        'grabs the jobscript if the jobtype is successful else defaults
                        Select Case MH.strStatus
                            Case "01" ' STATUS: FINISHED RECEIVING VIEW OR ERROR FLAGS RESPONSE

                            Case "02" ' STATUS: SEND OUT NEXT LINE OF VIEW OR ERROR FLAGS

                                ' Script lines are fixed width: 72 characters from an "MPE" server
                                ' and 128 from any other. For example, 300 characters at 128 gives
                                ' 2, the remainder of 44 raises it to 3, and three lines are
                                ' read: 128, 128 and 44 characters.
                                If CType(sender, QSSSocketProxy).ServerDataType = "MPE" Then
                                    intLineLength = 72
                                Else
                                    intLineLength = 128
                                End If
                                ' Integer division gives the full lines. Assigning to a Double
                                ' keeps the count whole.
                                dblScriptLineCounts = strInfo.Length() \ intLineLength
                                'Add 1 to the counts if there is any left over characters in the job script line
                                If strInfo.Length() Mod intLineLength <> 0 Then
                                    dblScriptLineCounts += 1
                                End If

                                ' Enlarge the hold array to hold the new lines
                                ReDim Preserve holdJobScript(CInt(dblScriptLineCounts) + intJobScriptEntries)


                                'Receiving the line for job script
                                'Put the records received to the filling form
                                For i = 1 To dblScriptLineCounts
                                    'start getting the recvBuf with the next line starting pos
                                    strScriptLine = getJobScriptLine(Mid(strInfo, 1 + ((CInt(i) - 1) * intLineLength), intLineLength))
                                    holdJobScript(CInt(i - 1) + intJobScriptEntries) = strScriptLine
                                Next i
                                intJobScriptEntries += CInt(dblScriptLineCounts)

                            ' Any other status unhooks the callbacks and ends processing without
                            ' setting a report message, so Submit shows no message box.
                            Case Else ' STATUS: Error message
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False

                        End Select

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' A chunk that is "PACT" once trimmed becomes " !PACT" with no line break. Every other chunk is
    ''' trimmed, prefixed with a space and ends with a newline.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        getJobScriptLine = ""
        If s1.Trim = "PACT" Then
            getJobScriptLine = getJobScriptLine + " !" + s1.Trim
        Else
            getJobScriptLine = getJobScriptLine + " " + s1.Trim + Environment.NewLine
        End If
    End Function

    Private Sub tlStrpBttnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA650"
                RCA650.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnPrtScreen.Click
        QSSFormPrinter.PrintForm(Me, True, True)
    End Sub


    Private Sub tlStrpBttnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA650"
                SaveRCA650()

        End Select
    End Sub

    ''' <summary>
    ''' Preset layout: 0 report name, 1 first letter of the sort option, 2 district, 3 to 7 five
    ''' system values, 8 to 17 ten column values, 18 to 22 the mskSSN fields. RetrieveRCA650 reads
    ''' the same positions. The Get calls must return at least 5 and 10 items.
    ''' </summary>
    Public Sub SaveRCA650()
        ' This local array hides the shared field of the same name. SaveData then copies its
        ' reference into the shared field.
        Dim dataRCA650(100) As String
        With RCA650
            dataRCA650(0) = .qtxtReportName.Text
            dataRCA650(1) = Strings.Left(.qcboSortBy.Text, 1)
            dataRCA650(2) = .qcbDistricts.Text
            Array.Copy(.GetRetSysValues(), 0, dataRCA650, 3, 5)
            Array.Copy(.GetRetACValues(), 0, dataRCA650, 8, 10)
            dataRCA650(18) = Trim(.mskSSN1.Text)
            dataRCA650(19) = Trim(.mskSSN2.Text)
            dataRCA650(20) = Trim(.mskSSN3.Text)
            dataRCA650(21) = Trim(.mskSSN4.Text)
            dataRCA650(22) = Trim(.mskSSN5.Text)
        End With
        SaveData(dataRCA650)
    End Sub

    ''' <summary>
    ''' Bound to both the toolbar button and the menu item, and brings the form forward after
    ''' loading a preset.
    ''' </summary>
    Private Sub tlStrpBttnRetrieve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA650"
                RetrieveRCA650()
                BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Does nothing when no preset exists, the array is empty or its first slot is Nothing.
    ''' Otherwise the array needs at least 23 slots for every read here.
    ''' </summary>
    Private Sub RetrieveRCA650()

        Dim dataRCA650 As String() = RetrieveData()

        If Not dataRCA650 Is Nothing AndAlso dataRCA650.Length <> 0 AndAlso Not dataRCA650(0) Is Nothing Then

            With RCA650
                ' RetrieveData assigned the same array to the shared field, so reading
                ' frmRCA650.dataRCA650 here reads the local array.
                .qtxtReportName.Text = frmRCA650.dataRCA650(0)
                ' The saved sort value is only its first letter, so the item is matched from that
                ' string.
                SelectItemByString(RCA650.qcboSortBy, frmRCA650.dataRCA650(1), True, True, -1, -1)
                SelectItemByString(RCA650.qcbDistricts, frmRCA650.dataRCA650(2), True, True, -1, -1)

                'system values
                Dim arySysValues(4) As String
                Array.Copy(dataRCA650, 3, arySysValues, 0, 5)
                .SetRetSysValues(arySysValues)

                'column lists
                Dim aryACValues(9) As String
                Array.Copy(dataRCA650, 8, aryACValues, 0, 10)
                .SetRetACValues(aryACValues)
                .mskSSN1.Text = Trim(frmRCA650.dataRCA650(18))
                .mskSSN2.Text = Trim(frmRCA650.dataRCA650(19))
                .mskSSN3.Text = Trim(frmRCA650.dataRCA650(20))
                .mskSSN4.Text = Trim(frmRCA650.dataRCA650(21))
                .mskSSN5.Text = Trim(frmRCA650.dataRCA650(22))

            End With
        End If

    End Sub

#End Region

#Region " Class Methods and Functions - Private and Protected - Form Controls Related Only "

    Private Sub CancelCloseF12ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA650"
                SaveRCA650()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA650"
                RCA650.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintScreenToolStripMenuItem.Click
        QSSFormPrinter.PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With EntryPoint.JobScriptForm
                ' Joined with no separator because getJobScriptLine already ends each line with a
                ' newline, except "PACT" lines. Any failure opening the viewer is swallowed.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Form and Tool Bar Functions"

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub SetUpStatusStrips()
        'passing false through setupstatusstrips to clear screen on retrieve
        _SSManager = New QSSStatusStripManager(Me)
        ' The form passes fixed mode values, status strip mode 1 and data form mode 0, to the
        ' manager.
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, CType(1, QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSStatusStripMode), CType(0, QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE))
    End Sub

    ''' <summary>
    ''' Only trailing spaces are trimmed, so "   " is blank but " a" is not.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        'default the return value to False - value found
        BlankStringValue = False

        'if the length is zero, return True
        If Len(RTrim(strValue)) < 1 Then BlankStringValue = True

    End Function


    ''' <summary>
    ''' Centres the user info between title and app name in a 120-character caption. For example,
    ''' lengths 38 + 9 + 30 = 77 give (120 − 77) \ 2 = 21 spaces on each side. When the parts exceed
    ''' 120, the fill is negative and the loop adds no spaces.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim strMenu As String
        Dim strAppName As String
        Dim strUserInfo As String
        Dim lngFill As Long
        Dim strFill As String
        Dim i As Long

        'build the form caption - Menu   QSS/OASIS   Year: xxxx Dist: xx - Dist. Name

        strMenu = strTitle
        strAppName = "QSS/OASIS"
        strUserInfo = "Year: " & UserYear & " Dist: " & UserDiNo & " - " & RTrim(UserDiName)

        'determine filler
        lngFill = (120 - (Len(strMenu) + Len(strAppName) + Len(strUserInfo))) \ 2

        strFill = ""

        For i = 1 To lngFill
            strFill = strFill & " "
        Next i

        Me.Text = strMenu & strFill & strUserInfo & strFill & strAppName

    End Sub
#End Region


#Region " Shared Methods for Saving/Retrieving User Presets "

    ''' <summary>
    ''' Acts only when the EntryPoint form's selection is "RCA650", keeping the array in the shared
    ''' field and saving it under that form's link node MasterFileID. MyLinkNode must be set first.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)

        Select Case EntryPoint._RCA650form.ReportSelection
            Case "RCA650"
                dataRCA650 = x
                SaveUserPreset(EntryPoint._RCA650form.MyLinkNode.MasterFileID, dataRCA650)

        End Select

    End Sub

    ''' <summary>
    ''' Returns Nothing for any other selection. For "RCA650" it loads the preset into the shared
    ''' field and returns the same reference.
    ''' </summary>
    Public Shared Function RetrieveData() As String()

        Select Case EntryPoint._RCA650form.ReportSelection
            Case "RCA650"
                dataRCA650 = GetUserPreset(EntryPoint._RCA650form.MyLinkNode.MasterFileID)
                Return dataRCA650

        End Select

        Return Nothing

    End Function

#End Region

    ''' <summary>
    ''' Refreshes the recent-jobs item each time the File menu opens, since job history can change
    ''' between submits.
    ''' </summary>
    Private Sub FileToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    Private _DEFAULTDESC As String = "Employee Substitute Data List (RCA650)"
    ''' <summary>
    ''' Uses the link node's trimmed description when one is set, and the fixed RCA650 title
    ''' otherwise.
    ''' </summary>
    Private Function Description() As String

        If _MyLinkNode Is Nothing Then Return _DEFAULTDESC

        Return Trim(_MyLinkNode.Description)

    End Function

End Class
