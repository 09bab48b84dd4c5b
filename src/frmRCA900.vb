' Windows form that collects the RCA900 selections through an embedded ucRCA900 control, checks
' them and submits them to the host as a job request over the shared job-menu socket proxy. Submit
' resets the job-script buffer and validates with CheckRCA900 and IsDupe. It then attaches
' ProcessReport and HandleTimeout to _SCBJobMenu, sends the command and pumps messages until those
' handlers clear the shared _IsSearching and _IsProcessing flags or 120 seconds pass.
' ProcessReport records the job number or error text that Submit shows afterwards, and appends
' job-script lines to holdJobScript for the View Job Script menu. Presets are a flat string array
' keyed by the link node's MasterFileID, written by SaveRCA900 and read back by RetrieveRCA900
' with the same index layout. Most handlers branch on ReportSelection, and only the value "RCA900"
' does anything.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANORConstants
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
Imports System.IO
Imports TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter
Imports System.Math
Imports TELTANORSystem.DatabasesAndRestClients.RestClients
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures


Public Class frmRCA900

#Region "Variable Declarations"

    ''' <summary>
    ''' Single instance of the input control; Load adds it to Controls, and validation, save,
    ''' retrieve and clear all read or write its fields.
    ''' </summary>
    Friend RCA900 As New ucRCA900

    ''' <summary>
    ''' Shared by every instance of the form: Submit sets _IsSearching True before sending,
    ''' ProcessReport or HandleTimeout clears it, and Submit's two wait loops poll these flags.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    Private Shared _IsProcessing As Boolean = False

    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Friend errorMsg As String

    ''' <summary>
    ''' _ReportMessage decides which dialog Submit shows, by its "Error" or "Job launched: " prefix,
    ''' while _StatusMessage goes to the status strip; Submit resets both to empty on each run.
    ''' </summary>
    Private _ReportMessage As String
    Private _StatusMessage As String

#End Region
#Region "Public Variables Used to Save/Retrieve Presets"

    'Stores the DB value for Report Name for form level use
    Friend ReportName As String = ""
    ''' <summary>
    ''' Shared, so a value set through LoadSelection on _RCA900form is seen by every instance; the
    ''' property stores and returns it upper-cased.
    ''' </summary>
    Private Shared _ReportSelection As String
    ''' <summary>
    ''' Job-script text lines filled by ProcessReport and joined for the View Job Script menu;
    ''' Submit resizes it back to two empty slots on each run.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Last preset array saved or retrieved; SaveData and RetrieveData replace it wholesale rather
    ''' than copying into it.
    ''' </summary>
    Private Shared dataRCA900(100) As String
    ''' <summary>
    ''' Next free index in holdJobScript; ProcessReport writes each new batch of lines starting here
    ''' and then advances it by the batch size.
    ''' </summary>
    Private intJobScriptEntries As Integer

    ''' <summary>
    ''' Used as the title and Window-menu text when no link node has been assigned.
    ''' </summary>
    Private _DEFAULTDESC As String = "Create RETSYS CONTROL Records from Payroll (RCA900)"

#End Region
#Region "HighlightRequiredFields Standardization"

#Region "Variable Declarations"
    ''' <summary>
    ''' True while required fields are highlighted; starts from the user setting in
    ''' GetRequiredFields and is flipped by Ctrl+H.
    ''' </summary>
    Private _PinkON As Boolean
#End Region

#End Region
#Region "Variable Declarations for New Menu System"

    Private _MyLinkNode As LinkNode
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal Value As LinkNode)
            _MyLinkNode = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' ToUpper in both accessors makes the "RCA900" comparisons case-insensitive; reading or
    ''' writing while the value is Nothing raises NullReferenceException.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal value As String)
            _ReportSelection = value.ToUpper
        End Set
    End Property

#Region ":::::::::::Form and Control Events:::::::::::"

    ''' <summary>
    ''' Counterpart to the WindowMenu_Add call at the end of Load, made here with an empty
    ''' description and True.
    ''' </summary>
    Private Sub frmRCA900_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call WindowMenu_Add(Me, "", True)
    End Sub
    ''' <summary>
    ''' Sets toolbar icons and shortcut tooltips, then, only for the RCA900 selection, places the
    ''' input control and sizes the form from the control's shared MySize.
    ''' </summary>
    Private Sub frmRCA900_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ttlHeight As Integer
        Dim WdthW As Integer

        'this procedure automatically adds news strips to forms requested.
        SetUpStatusStrips()

        Me.Icon = GetTELTANORIcon("icoCONTACT24")

        Me.tlStrpBttnSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap
        Me.tlStrpBttnSave.ToolTipText = "Save [Ctrl+A]"

        Me.tlStrpBttnRetrieve.Image = GetTELTANORIcon("icoOPEN24").ToBitmap
        Me.tlStrpBttnRetrieve.ToolTipText = "Retrieve [Ctrl+T]"

        Me.tlStrpBttnClear.Image = GetTELTANORIcon("icoERASE24").ToBitmap
        Me.tlStrpBttnClear.ToolTipText = "Clear Screen [Shift+F1]"

        Me.tlStrpBttnSubmit.Image = GetTELTANORIcon("icoEXECUTE24").ToBitmap
        Me.tlStrpBttnSubmit.ToolTipText = "Submit [Ctrl+S]"

        Me.tlStrpBttnPrtScreen.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        Me.tlStrpBttnPrtScreen.ToolTipText = "Print Screen [F11]"

        Me.tlStrpBttnClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
        Me.tlStrpBttnClose.ToolTipText = "Close Form [F12]"

        Call SetupMenuAndButton(Me.tsmRecentJobs, Nothing, "icoRECENTJOB24", Nothing)
        Call SetupMenuAndButton(Me.ViewJobScriptToolStripMenuItem, Nothing, "icoVIEWJOB24", Nothing)


        'assign the sizes of each page in the workspace -- can be done any way you wish.
        Select Case _ReportSelection
            Case "RCA900"
                RCA900.Left = 40
                RCA900.Top = 80
                Visible = False
                Controls.Add(RCA900)
                With ucRCA900.MySize
                    ' Example: a MySize of 600 by 400 gives a 700 by 570 form; Max keeps the width
                    ' from going below zero.
                    WdthW = Math.Max(.Width + 100, 0)
                    ttlHeight = .Height + 170
                End With
                Me.Size = New Size(WdthW, ttlHeight)

                ' A failure building the title is swallowed so the form still loads; Paint sets
                ' the caption again through SetupFormCaption.
                Try
                    SetFormTitle(Description())
                Catch ex As Exception

                End Try

                ' Runs after the control has been added, because the list of required controls
                ' comes from RCA900.
                GetRequiredFields()
        End Select

        'If no recently submitted jobs then disable menu
        SetJobHistoryMenuState(Me.tsmRecentJobs)

        'Add this form to the list of forms on the Window menu
        Call WindowMenu_Add(Me, Me.Description(), False)

    End Sub
    Private Sub frmRCA900_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Try
            ' Runs on every repaint, so the caption follows the current description and district;
            ' any error is ignored.
            SetupFormCaption(Me, Me.Description() & " ", GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception

        End Try

    End Sub
    Private Sub frmRCA900_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.BringToFront()

    End Sub
    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
            Handles Me.KeyUp

        ' Ctrl+H toggles highlighting, starting from whatever state GetRequiredFields or the
        ' previous toggle left.
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If

    End Sub
    'Determine required fields
    Private Sub GetRequiredFields()
        Dim ctls() As Control
        ctls = RCA900.GetRequiredFields()
        ' Registers the control list with the highlighter, then applies the user's auto-highlight
        ' setting as the starting state.
        RequiredFieldsHighlighter.RegisterForm(Me, ctls)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Shared entry point: writes the selection onto the _RCA900form instance, not onto the caller;
    ''' it must run before that form loads for Load to take the RCA900 branch.
    ''' </summary>
    Public Shared Sub LoadSelection(selectTree As String)
        _RCA900form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub
    Private Sub Submit()
        Dim strCmdDetail As String = ""

        ' Clears the previous run's job script so ProcessReport's lines start again at index 0.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection 'ReportSelection to get report name(from tree mennu) to submit to send in strCmdDetail of DB Query see modMainTree..BuildTree..LinkNode
            Case "RCA900"
                ' A validation failure leaves the duplicate message on the status strip and sends
                ' nothing; on success the strip is cleared.
                If Not CheckRCA900() Then Exit Sub Else DisplayMsg("")
                ' strCmdDetail is handed to the control's shared Send, and the same variable is
                ' then sent as the command detail of the request.
                ucRCA900.Send(strCmdDetail)
        End Select

        Dim strCmdGroup As String = "03" ' RunReportVB6.."Sch/Run Report"
        Dim strCmdAction As String = "01" ' RunReportVB6..PrepSchRptFromSelection
        Select Case _ReportSelection
            Case "RCA900"
                strCmdGroup = "03"      ' RunReportVB6.."Sch/Run Report"
                strCmdAction = "01"     ' RunReportVB6..PrepSchRptFromSelection
        End Select

        ' Configures the shared job-menu callback with this form as consumer and caching off, and
        ' clears records left by an earlier call.
        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING ' don't use caching in this call
        _SCBJobMenu.ResetRecords()

        ' Must be True before the command goes out; the first wait loop below runs until
        ' ProcessReport or HandleTimeout sets it False.
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        ' need to display these, as reports are often launched from menu within a menu call.
        ' avoid the double submit error.
        __LastJobTime = Now
        __LastLinkNodeText = Description()

        'Add notifier event handler to capture response and print to text file
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport

        'Add Timeout notifier event handler to prevent an application lock if report submission fails / errors out
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

        DisplayMsg("Sending Request ...")

        'send info to host using the socket proxy's SendCommand sub
        _SocketProxyJobMenu.SendCommand(New ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, strCmdGroup, strCmdAction, "00", "Y", strCmdDetail))

        'Wait for response. Because we have the timeout trap in here, a request should always time out within 2 minutes (120 seconds)
        Dim t0 As Date = Now
        ' DoEvents keeps the UI and socket events running while the loop polls; after 120 seconds
        ' HandleTimeout clears both flags, so the loop ends once the timeout message is posted.
        Dim ts As TimeSpan = Now - t0
        ' set a time limit on the following .doevents while loop.
        ' eliminates forever loop, if _SCBjobmenu.processreports doesn't update the isProcessing variable.
        While _IsSearching
            Application.DoEvents()
            ts = Now - t0
            If ts.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)  'Cancels the job after 2 min wait and sets isProcessing boolean to false
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While

        'Wait until the report has been parsed
        t0 = Now
        ' Second wait: on a successful launch ProcessReport leaves _IsProcessing True until a
        ' later message with a final status clears it; this loop has its own 120-second limit but
        ' posts no message.
        While _IsProcessing
            Application.DoEvents()
            ts = Now - t0
            If ts.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
            End If
        End While

        'Display report status message
        If _ReportMessage <> "" Then
            ' Nothing is shown when the request timed out or no reply set a message. An "Error"
            ' message gets a critical box, a "Job launched: " message an information box, and any
            ' other text only the status strip.
            DisplayMsg(_StatusMessage)

            'Display error message
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")

                'Display form of successful submission
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If

        CheckJobComplete() 'Similar to releasing resources so after submitting a job 
        'If no recently submitted jobs then disable menu
        SetJobHistoryMenuState(Me.tsmRecentJobs)

        'Remove notifier upont submitting is completed
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        ' Handlers are detached after every wait, including a timeout, so later replies on
        ' _SCBJobMenu no longer reach this form.
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
    End Sub

    ''' <summary>
    ''' Returns False at the first duplicate within any of four groups: the five RetSys boxes, then
    ''' ten RetAC values, ten pay schedules and ten pay types. Each group gets a fresh list, so one
    ''' value may appear in two different groups, and blank entries never count.
    ''' </summary>
    Private Function CheckRCA900() As Boolean

        CheckRCA900 = True
        Dim sl As New SortedList

        With RCA900
            sl.Clear()
            ' Example: if boxes 1 and 3 format to the same number, the check stops at box 3, which
            ' gets focus with its text selected.
            If IsDupe(.ucRetSys1.qtbRetSys1, sl, True) Then
                Return False
            ElseIf IsDupe(.ucRetSys1.qtbRetSys2, sl, True) Then
                Return False
            ElseIf IsDupe(.ucRetSys1.qtbRetSys3, sl, True) Then
                Return False
            ElseIf IsDupe(.ucRetSys1.qtbRetSys4, sl, True) Then
                Return False
            ElseIf IsDupe(.ucRetSys1.qtbRetSys5, sl, True) Then
                Return False
            End If

            sl.Clear()
            Dim ac(9) As String
            ' The loop reads indexes 0 through 9, so GetValues must return at least ten entries;
            ' the preallocated array is replaced by the returned one.
            ac = .UcRetAC1.GetValues(True)
            For i As Integer = 0 To 9
                ' No textbox is passed, so a duplicate here only posts the status message; the
                ' focus attempt in IsDupe fails and its Catch absorbs it.
                If IsDupe(Nothing, sl, True, ac(i)) Then
                    Return False
                End If
            Next

            sl.Clear()
            Dim ps(9) As String
            ps = .UcPaySchedule1.GetValues(True)
            For i As Integer = 0 To 9
                If IsDupe(Nothing, sl, True, ps(i)) Then
                    Return False
                End If
            Next

            sl.Clear()
            Dim pt(9) As String
            pt = .UcPayType1.GetValues(True)
            For i As Integer = 0 To 9
                If IsDupe(Nothing, sl, True, pt(i)) Then
                    Return False
                End If
            Next

        End With
        Return CheckRCA900
    End Function
    ''' <summary>
    ''' Normalizes the entry (trimmed value when qtb is Nothing, FormatNumericTextBox output when
    ''' numeric, otherwise trimmed text), skips blanks, and uses sl as the set of values already
    ''' seen in the group. Matching is on the normalized string, so numeric formatting decides
    ''' whether two entries count as equal.
    ''' </summary>
    Private Function IsDupe(ByRef qtb As TELTANORTextBox, ByRef sl As SortedList, numeric As Boolean, Optional value As String = "") As Boolean
        Dim str As String
        If qtb Is Nothing Then
            str = Trim(value)
        Else
            If numeric Then
                str = FormatNumericTextBox(qtb)
            Else
                str = qtb.Text.Trim
            End If
        End If
        If Trim(str) = "" Then
            Return False
        End If
        If sl.ContainsKey(str) Then
            DisplayMsg("duplicate entry")
            Try
                qtb.Focus()
                qtb.SelectAll()
            Catch ex As Exception

            End Try
            Return True
        Else
            ' Key and value are the same string; only the key is used for lookups.
            sl.Add(str, str)
        End If
        Return False  ' not duplicate
    End Function


    ''' <summary>
    ''' Called by the server-timeout event and directly by Submit's wait loops: detaches both
    ''' handlers, ignoring failures, and clears both flags so each wait loop in Submit ends.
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

    ''' <summary>
    ''' Handler for replies on _SCBJobMenu. Entry clears _IsSearching, ending Submit's first wait,
    ''' and sets _IsProcessing, which only the error and final-status branches below clear. Replies
    ''' are routed by MH.strCmd, then strOption, then strStatus.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)

        Dim strLine As String
        Dim intLineLength As Integer
        Dim dblLine As Double
        Dim dblLineCount As Double

        _IsProcessing = True
        _IsSearching = False

        'Code to handle the response in the MH.strCmd single digit.
        'generally speaking, strCmd can be tested for responses to "01"
        'if the submission of the report is from a legacy host program
        'otherwise, the strCmd value should be "03" if the _socketproxy
        'is coming from the menu.
        Select Case MH.strCmd
            ' Command "01" replies: statuses "00" and "01" are ignored, while "02" and "03" record
            ' an error whose code joins the three fields, such as "(code:010102)", and end
            ' processing.
            Case "01"
                Select Case MH.strOption

                    Case "01"
                        Select Case MH.strStatus
                            Case "00", "01"  'Multiple entries in scrollbar

                            Case "02", "03"  'Single entries in scrollbar and no entries
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage

                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

                                _IsProcessing = False
                                Return
                        End Select
                End Select

            Case "03"
                Select Case MH.strOption

                    Case "00"
                        ' A reply whose first four characters are blank is a failed launch;
                        ' otherwise the first ten characters, trimmed, become __LastJobNumber and
                        ' are shown by Submit.
                        If TELTANORSystem.TELTANORNetBase.CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage

                            'Remove notifier upont submitting is completed
                            RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

                            _IsProcessing = False
                        Else
                            __LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & __LastJobNumber
                            _ReportMessage = "Job launched: " & __LastJobNumber
                        End If

                        ' Set whether or not the launch failed.
                        booServerResponse = True

                    ' Option "01" carries job-script data: status "01" is ignored, "02" appends
                    ' lines, and any other status is the final message that clears _IsProcessing.
                    Case "01"
                        Select Case MH.strStatus
                            Case "01"

                            Case "02"
                                ' This section retrieves job script file
                                'Job script files consist of 72 char wide data on MPE hosts
                                'Due to variability of job script data the maximum length of strHold stream is not known 
                                'therefore, each job script line must be loaded into an array as you progress through strInfo string
                                If CType(sender, TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy).ServerDataType = "MPE" Then
                                    ' Line width for splitting: 72 characters when the sending
                                    ' proxy reports an MPE host, otherwise 128.
                                    intLineLength = 72
                                Else
                                    intLineLength = 128
                                End If

                                ' Ceiling division: a 150-character reply from an MPE host gives
                                ' 150 \ 72 = 2 with remainder 6, so 3 lines.
                                dblLineCount = strInfo.Length \ intLineLength
                                If strInfo.Length Mod intLineLength <> 0 Then
                                    dblLineCount += 1
                                End If

                                ' Preserve keeps lines from earlier replies, and the new lines go
                                ' from intJobScriptEntries onward. With 3 new lines and 4 stored,
                                ' the upper bound becomes 7 and slots 4 to 6 are filled.
                                ReDim Preserve holdJobScript(CInt(dblLineCount) + intJobScriptEntries)
                                For dblLine = 1 To dblLineCount
                                    ' Chunk n starts at 1 + (n - 1) * width; the last chunk of the
                                    ' 150-character example is Mid(strInfo, 145, 72), which
                                    ' returns only the remaining 6 characters.
                                    strLine = getJobScriptLine(Mid(strInfo, 1 + (CInt(dblLine) - 1) * intLineLength, intLineLength))
                                    holdJobScript(CInt(dblLine - 1) + intJobScriptEntries) = strLine
                                Next
                                intJobScriptEntries += CInt(dblLineCount)

                            Case Else
                                'Remove notifier upont submitting is completed
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

                                _IsProcessing = False

                        End Select
                End Select
        End Select

    End Sub

    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim strLine As String = ""
        ' Only a chunk that is "PACT" once trimmed gets the " !" prefix and no line break.
        ' Every other chunk is trimmed and ends with a newline.
        If s1.Trim = "PACT" Then
            ' Example: a chunk "  PACT   " yields " !PACT", so when the lines are joined the next
            ' line follows it directly.
            strLine = strLine & " !" & s1.Trim
        Else
            strLine = strLine & " " & s1.Trim & Environment.NewLine
        End If
        Return strLine
    End Function

    Private Sub tlStrpBttnClear_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA900"
                RCA900.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(sender As Object, e As EventArgs) Handles tlStrpBttnPrtScreen.Click
        PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA900"
                SaveRCA900()
        End Select
    End Sub

    ''' <summary>
    ''' Writes the layout RetrieveRCA900 reads: 0-1 option states as "True"/"False", 2 district
    ''' prefix, 3-4 check boxes via BooleanToHPYesNo, 5-6 payroll texts, 7-11 RetSys, 12-21 RetAC,
    ''' 22-31 pay schedules, 32-41 pay types; slots 42 to 100 stay Nothing.
    ''' </summary>
    Private Sub SaveRCA900()
        Dim presetData(100) As String
        With RCA900
            presetData(0) = .optDIName.Checked.ToString
            presetData(1) = .optDIErrorCode.Checked.ToString
            ' Only the first two characters of the district text are kept. Shorter text is kept
            ' as it is.
            presetData(2) = Strings.Left(.qcbDistricts.Text, 2)
            presetData(3) = BooleanToHPYesNo(.qchkReportZeroUnits.Checked)
            presetData(4) = BooleanToHPYesNo(.qchkCreateRetControlRecords.Checked)
            presetData(5) = Trim(.qtbStartingPayrollsBefore.Text)
            presetData(6) = Trim(.qtbEndingPayrollsAfter.Text)
            ' Array.Copy throws ArgumentException if a getter returns fewer values than the count
            ' copied, 5 here and 10 for the others.
            Array.Copy(.GetRetSysValues(), 0, presetData, 7, 5)
            Array.Copy(.GetRetACValues(), 0, presetData, 12, 10)
            Array.Copy(.GetPayScheduleValues(), 0, presetData, 22, 10)
            Array.Copy(.GetPayTypeValues(), 0, presetData, 32, 10)
        End With
        SaveData(presetData)
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(sender As Object, e As EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA900"
                RetrieveRCA900()
                Me.BringToFront()
        End Select
    End Sub

    ''' <summary>
    ''' Does nothing when no preset exists (Nothing, empty, or a Nothing first slot). The option
    ''' buttons are cleared only for an exact "False" after trimming; any other stored text,
    ''' including empty, checks them.
    ''' </summary>
    Private Sub RetrieveRCA900()
        Dim presetData() As String = RetrieveData()
        If presetData IsNot Nothing AndAlso presetData.Length <> 0 AndAlso presetData(0) IsNot Nothing Then
            With RCA900
                If Trim(presetData(0)) = Boolean.FalseString Then
                    .optDIName.Checked = False
                Else
                    .optDIName.Checked = True
                End If
                If Trim(presetData(1)) = Boolean.FalseString Then
                    .optDIErrorCode.Checked = False
                Else
                    .optDIErrorCode.Checked = True
                End If
                SelectItemByString(.qcbDistricts, Trim(presetData(2)), True, True, -1, -1)
                .qchkReportZeroUnits.Checked = HPYesNoToBoolean(Trim(presetData(3)))
                .qchkCreateRetControlRecords.Checked = HPYesNoToBoolean(Trim(presetData(4)))
                .qtbStartingPayrollsBefore.Text = Trim(presetData(5))
                .qtbEndingPayrollsAfter.Text = Trim(presetData(6))

                Dim retSysValues(4) As String
                ' The preset must hold at least 42 entries for these copies; the index ranges
                ' match SaveRCA900's layout.
                Array.Copy(presetData, 7, retSysValues, 0, 5)
                .SetRetSysValues(retSysValues)

                Dim retACValues(9) As String
                Array.Copy(presetData, 12, retACValues, 0, 10)
                .SetRetACValues(retACValues)

                Dim payScheduleValues(9) As String
                Array.Copy(presetData, 22, payScheduleValues, 0, 10)
                .SetPayScheduleValues(payScheduleValues)

                Dim payTypeValues(9) As String
                Array.Copy(presetData, 32, payTypeValues, 0, 10)
                .SetPayTypeValues(payTypeValues)
            End With
        End If
    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA900"
                SaveRCA900()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA900"
                RCA900.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintScreenToolStripMenuItem.Click
        PrintForm(Me, True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Lines are joined with no separator because getJobScriptLine already adds each line's leading
    ''' space and newline; any failure opening the viewer is ignored.
    ''' </summary>
    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates the status strip manager that DisplayMsg writes to; Load calls this first so later
    ''' messages have a target.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.ReportMode, DATA_FORM_MODE.NONE)
    End Sub

    ''' <summary>
    ''' Blank means nothing is left once trailing spaces are removed, so "   " is blank and " a" is
    ''' not. ProcessReport calls the CoreRoutines version by its full name, not this one.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        Dim isBlank As Boolean = False
        If Len(RTrim(strValue)) < 1 Then
            isBlank = True
        End If
        Return isBlank
    End Function

    ''' <summary>
    ''' Centers the district part between the title and the fixed right text within about 120
    ''' characters, with equal padding on both sides. Example: lengths 50, 14 and 10 leave 46, so 23
    ''' spaces go on each side; when the parts total 119 or more, the padding is zero or negative,
    ''' the loop does not run and a single space is used.
    ''' </summary>
    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim i As Long
        Dim strLeftPart As String = strTitle
        Dim strRightPart As String = "TELTANOR/OASIS"
        Dim strMiddlePart As String = UserDiNo & " - " & RTrim(UserDiName)
        Dim lngPadding As Long = (120 - (Len(strLeftPart) + Len(strRightPart) + Len(strMiddlePart))) \ 2L
        Dim strSpaces As String = ""
        For i = 1 To lngPadding
            strSpaces &= " "
        Next
        If strSpaces = "" Then
            strSpaces = " "
        End If
        Text = strLeftPart & strSpaces & strMiddlePart & strSpaces & strRightPart
    End Sub

    ''' <summary>
    ''' Shared, so it works on _RCA900form rather than on a calling instance: keeps the array in
    ''' dataRCA900 and stores it under the link node's MasterFileID. MyLinkNode must be set, or
    ''' reading MasterFileID raises NullReferenceException.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        Select Case _RCA900form.ReportSelection
            Case "RCA900"
                dataRCA900 = x
                SaveUserPreset(_RCA900form.MyLinkNode.MasterFileID, dataRCA900)
        End Select
    End Sub

    ''' <summary>
    ''' Uses the same key as SaveData; returns Nothing for any selection other than RCA900, which
    ''' RetrieveRCA900 treats as no preset.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case _RCA900form.ReportSelection
            Case "RCA900"
                dataRCA900 = GetUserPreset(_RCA900form.MyLinkNode.MasterFileID)
                Return dataRCA900
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Refreshes the Recent Jobs item each time the File menu opens, so its enabled state reflects
    ''' the job history at that moment.
    ''' </summary>
    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        SetJobHistoryMenuState(Me.tsmRecentJobs)
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    ''' <summary>
    ''' Trimmed link-node description, or the default text when the form has no link node; used for
    ''' the title, caption, Window menu and __LastLinkNodeText.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

End Class
