' Windows form that hosts one ucRCA720 user control, turns its entries into a job request, sends
' that request over the shared job-menu socket proxy, and waits for the reply. Submit sets the
' shared _IsSearching flag and spins in a DoEvents loop. ProcessReport, raised by the socket
' callback, moves the wait into a second loop by setting _IsProcessing. The final script segment,
' an error reply or HandleTimeout clears the flags again. Job script lines are gathered into
' holdJobScript for the View Job Script menu. Presets go through the shared SaveData and
' RetrieveData, which always work on EntryPoint._RCA720form, not on the calling instance.
Option Explicit On
Option Infer Off

Imports System.ComponentModel
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase

Public Class frmRCA720

    '--- Flag Whether Form Is In Search Mode
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Shared by every instance of the form. It stays True after the first server reply until the
    ''' last script segment, an error or a timeout clears it, and Submit's second wait loop depends
    ''' on it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    '--- Form Child Usercontrols Used In Search And Form View
    Friend RCA720 As New ucRCA720
    ''' <summary>
    ''' Stored upper-case. It must be set, normally through LoadSelection, before ReportSelection is
    ''' read, because the getter calls ToUpper on it.
    ''' </summary>
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As TELTANORStatusStripManager
    Friend errorMsg As String
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Count of script lines already stored in holdJobScript, which is also the index where the
    ''' next segment starts. Submit resets it to 0.
    ''' </summary>
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
    ''' <summary>
    ''' Shared copy of the last preset saved or retrieved. Each save or retrieve replaces the whole
    ''' array reference.
    ''' </summary>
    Private Shared dataRCA720(100) As String
    Private _MyLinkNode As LinkNode
    Private Shared _PinkON As Boolean
    Private _ReportMessage As String
    Private _StatusMessage As String
    Private _DEFAULTDESC As String = "Convert Employee Retirement Masters (RCA720)"

    ''' <summary>
    ''' Runs once for the type, so one subscription keeps the shared _PinkON in step with global
    ''' highlight changes for every open instance.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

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
    ''' Both the getter and the setter upper-case the value, so the Select Case tests against
    ''' "RCA720" match any casing given to LoadSelection.
    ''' </summary>
    Friend Property ReportSelection As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(value As String)
            '--- Select Required Usercontrol
            _ReportSelection = value.ToUpper 'Variable Accessible To Subs Within Form
        End Set
    End Property

    Private Sub frmRCA720_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Counterpart of the call at the end of Load, which passes the form's description and
        ' False. This one passes an empty description and True.
        Call WindowMenu_Add(Me, "", True)
    End Sub
    '==============================================================================
    '                            *** FORM INITIALISATION ***
    '==============================================================================
    Private Sub frmRCA720_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetUpStatusStrips()
        '--- Display Form Icon As Datalink
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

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

        '--- Select default controls
        Select Case _ReportSelection
            Case "RCA720"
                With RCA720
                    .Left = 40
                    .Top = 80
                    Visible = False
                    Controls.Add(RCA720)
                    ' Sizes the form from the control's shared MySize. For example, a 600x400
                    ' control gives a 700x570 form, leaving room around the control placed at (40,
                    ' 80) and for the strips.
                    Dim s_Size As Size = ucRCA720.MySize
                    Me.Size = New Size(s_Size.Width + 100, s_Size.Height + 170)
                    SetFormTitle("Convert Employee Retirement Masters (RCA720)")
                End With
                ' Only runs after the control has been added, because it asks that control for its
                ' required fields.
                GetRequiredFields()
        End Select
        ' The recent-jobs menu state is refreshed here, again after every submit, and each time
        ' the File menu opens.
        Call EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
        Call WindowMenu_Add(Me, Description, False)
    End Sub

    Private Sub frmRCA720_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            ' Runs on every repaint, and any exception is swallowed so that painting never fails.
            CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
            ' something went wrong
        End Try
    End Sub

    Private Sub frmRCA720_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        BringToFront()
    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+H flips the shared highlight flag for this form only and reapplies or removes the
        ' pink highlighting to match.
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON = True Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Registers the control's required fields with the highlighter before applying the user's
    ''' auto-highlight setting. Highlight and UnHighlight work on the registered form, so this order
    ''' matters.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim reqFields() As Control
        reqFields = RCA720.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, reqFields)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON = True Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    '==============================================================================
    '                            *** FORM SELECTION ***
    '==============================================================================
    ' Called When Report Form Is Called Directly
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        ' Sets the selection on the instance held by EntryPoint, not on an instance passed in. It
        ' has to run before that form's Load, whose Select Case reads _ReportSelection.
        EntryPoint._RCA720form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub

    Private Sub tlStrpBttnSubmit_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    Private Sub Submit()
        Dim sendBuffer As String = ""

        ' Clears the script state left by any earlier submit, so that a new run's segments start
        ' again at index 0.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)
        frmJobScript.RichTextBox1.Clear()

        '--- Use The Form's Usercontrol To Build Send Buffer

        Select Case ReportSelection
            Case "RCA720"
                ' CheckRCA720 returns True, so the buffer is always built.
                If Not CheckRCA720() Then Exit Sub
                DisplayMsg("")
                ' sendBuffer starts empty, and whatever Send leaves in it is the payload passed to
                ' SendCommand below.
                ucRCA720.Send(sendBuffer)

        End Select

        '--- Send Buffer Command
        Dim strCmd As String = "03"
        Dim strOpt As String = "01"
        Select Case _ReportSelection
            Case "RCA720"
                strCmd = "03"
                strOpt = "01"
        End Select

        EntryPoint._SCBJobMenu._MyLocalName = "_SCBJobMenu"
        EntryPoint._SCBJobMenu._MyConsumerFormName = Me.Name
        EntryPoint._SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        ' The callback object is shared with other job forms, so records from earlier requests
        ' must be cleared before this request's replies arrive.
        EntryPoint._SCBJobMenu.ResetRecords() '--- VERY IMPORTANT

        ' Raised before the command is sent. A reply that arrives during the send then clears it
        ' and is not overwritten afterwards.
        _IsSearching = True

        _ReportMessage = ""
        _StatusMessage = ""

        EntryPoint.__LastJobTime = Now
        EntryPoint.__LastLinkNodeText = Description()

        '--- Add Handle To Processes Returned Information
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout


        '--- Send Command To Server
        DisplayMsg("Sending Request ...")
        EntryPoint._SocketProxyJobMenu.SendCommand(New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerCommandInfo(EntryPoint._SocketProxyJobMenu.TaskInfo, strCmd, strOpt, "00", "Y", sendBuffer))

        '--- Wait For Response (With Time Out)
        Dim tranTime As DateTime = Now
        Dim elapsedTime As TimeSpan = Now - tranTime
        ' First wait: pumps messages until ProcessReport receives a reply (clearing _IsSearching)
        ' or a timeout occurs. After 120 seconds, HandleTimeout clears both flags, so the loop
        ' ends on its next check.
        While _IsSearching = True
            Application.DoEvents()
            elapsedTime = Now - tranTime
            If elapsedTime.TotalSeconds >= 120 Then '--- More Than 2 Minutes
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While

        ' Second wait, with its own fresh 120-second window, lasts while ProcessReport still
        ' expects more script segments. If the first loop timed out, _IsProcessing is already
        ' False and this loop is skipped.
        tranTime = Now
        While _IsProcessing = True
            Application.DoEvents()
            elapsedTime = Now - tranTime
            If elapsedTime.TotalSeconds >= 120 Then '--- More Than 2 Minutes
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        End While
        ' _ReportMessage is only set by ProcessReport. After a timeout it stays empty, so only the
        ' timeout status text is shown.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, vbCritical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, vbInformation, "Launch Job")
            End If
        End If
        EntryPoint.CheckJobComplete()

        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs)
        ' Handlers are detached here as well, because some paths through ProcessReport leave them
        ' attached.
        RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    Private Function CheckRCA720() As Boolean
        CheckRCA720 = True
        With RCA720

        End With
    End Function

    ''' <summary>
    ''' Serves as both the server-timeout event handler and Submit's own 120-second cutoff. Clearing
    ''' both flags releases both wait loops.
    ''' </summary>
    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        Catch ex As Exception

        End Try
        Try
            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception

        End Try

        _IsSearching = False
        _IsProcessing = False
    End Sub

    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.ServerRequestStatus)
        ' The first reply of any kind moves Submit from its first wait loop to its second.
        _IsProcessing = True
        _IsSearching = False
        Dim line As String
        Dim myDataLen As Integer
        Dim idx As Double, TotalIterations As Double

        '--- Check Report Type
        Select Case MH.strCmd
            Case "01"
                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            Case "00"
                            ' Statuses 00 and 01 change nothing, so _IsProcessing stays True and
                            ' Submit keeps waiting for another reply or the timeout.
                            Case "01"
                            Case "02", "03"
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                        Exit Sub
                End Select
            Case "03"
                Select Case MH.strOption
                    Case "00"  ' Get the JOB number that was submitted
                        ' If the first four characters are blank, no job number came back.
                        ' Otherwise the job number is the first 10 characters, trimmed: for
                        ' example "12345     " gives "12345".
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then
                            _StatusMessage = "Error launching Job!"
                            _ReportMessage = _StatusMessage
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                            RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                            _IsProcessing = False
                        Else
                            EntryPoint.__LastJobNumber = Strings.Left(strInfo, 10).Trim
                            _StatusMessage = "Last Job " & EntryPoint.__LastJobNumber
                            ' The success path leaves _IsProcessing True, because the job script
                            ' segments are still to come.
                            _ReportMessage = "Job launched: " & EntryPoint.__LastJobNumber
                        End If
                        EntryPoint.booServerResponse = True
                    Case "01" ' Load JOB Script
                        Select Case MH.strStatus
                            Case "01"
                                'HAVE MORE DATA 
                            Case "02"
                                'CONTINUE SENDING MID STATUS DATA
                                If CType(sender, TELTANORSocketProxy).ServerDataType = "MPE" Then
                                    myDataLen = 72
                                Else
                                    myDataLen = 128
                                End If
                                ' Rounds up to whole records. For example, 300 characters at 128
                                ' wide gives 300\128 = 2 with 44 left over, so 3 records start at
                                ' positions 1, 129 and 257, and the last holds 44 characters.
                                TotalIterations = strInfo.Length \ myDataLen
                                If strInfo.Length Mod myDataLen <> 0 Then TotalIterations += 1
                                ' Grows the array while keeping the earlier segments. The new
                                ' upper bound leaves room for this segment's records after the
                                ' intJobScriptEntries lines already stored.
                                ReDim Preserve holdJobScript(CInt(TotalIterations) + intJobScriptEntries)
                                For idx = 1 To TotalIterations
                                    line = getJobScriptLine(Mid$(strInfo, 1 + ((CInt(idx) - 1) * myDataLen), myDataLen))
                                    holdJobScript(CInt(idx - 1) + intJobScriptEntries) = line
                                Next
                                intJobScriptEntries = intJobScriptEntries + CInt(TotalIterations)
                            ' Any other status ends the stream. Detaching and clearing
                            ' _IsProcessing lets Submit's second loop finish.
                            Case Else
                                'LAST DATA SEGMENT 
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler EntryPoint._SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Formats one fixed-width record from ProcessReport. The newline is built into each line
    ''' because the View Job Script menu joins the lines with no separator, so a PACT line runs on
    ''' into the next record.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        getJobScriptLine = ""
        ' Only a record equal to PACT, after trimming, gets the " !" prefix, and it gets
        ' no line break. Every other record is trimmed, led by one space and ended with a newline.
        If s1.Trim = "PACT" Then
            'COMMENT OUT PACT LINES REGARDLESS
            getJobScriptLine = getJobScriptLine & " !" & s1.Trim
        Else
            getJobScriptLine = getJobScriptLine & " " & s1.Trim & Environment.NewLine
        End If
    End Function

    Private Sub tlStrpBttnClear_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClear.Click
        '--- Select Usercontrol To Clear
        Select Case ReportSelection
            Case "RCA720"
                RCA720.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(sender As Object, e As EventArgs) Handles tlStrpBttnPrtScreen.Click
        TELTANORFormPrinter.PrintForm(CType(Me, Form), True, True)
    End Sub

    Private Sub tlStrpBttnSave_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA720"
                SaveRCA720()
        End Select
    End Sub
    ''' <summary>
    ''' Preset layout: slot 0 holds the district text, slots 1 to 5 the first five retirement-system
    ''' values, and slots 6 to 10 the five trimmed SSN fields. The rest of the 101 slots stay
    ''' Nothing. RetrieveRCA720 reads the same slots.
    ''' </summary>
    Public Sub SaveRCA720()
        Dim data(100) As String
        With RCA720
            data(0) = CType(.qcbDistricts, ComboBox).Text
            Array.Copy(.GetRetSysValues, 0, data, 1, 5)
            data(6) = Trim(.mskSSN1.Text)
            data(7) = Trim(.mskSSN2.Text)
            data(8) = Trim(.mskSSN3.Text)
            data(9) = Trim(.mskSSN4.Text)
            data(10) = Trim(.mskSSN5.Text)
        End With
        SaveData(data)
    End Sub

    Private Sub tlStrpBttnRetrieve_Click(sender As Object, e As EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA720"
                RetrieveRCA720()
                BringToFront()
        End Select
    End Sub

    Private Sub RetrieveRCA720()
        Dim data As String() = RetrieveData()

        ' Nothing, an empty array, or an unset district slot all mean there is no usable preset,
        ' and the fields are left as they are. Otherwise the array must have at least 11 slots, as
        ' SaveRCA720 writes.
        If (data Is Nothing OrElse data.Length = 0 OrElse data(0) Is Nothing) Then Return
        With RCA720
            CType(.qcbDistricts, ComboBox).Text = data(0)
            ' Five slots (0 to 4), matching the five values copied out of slots 1 to 5 by
            ' SaveRCA720.
            Dim s(4) As String
            Array.Copy(data, 1, s, 0, 5)
            .SetRetSysValues(s)

            .mskSSN1.Text = data(6)
            .mskSSN2.Text = data(7)
            .mskSSN3.Text = data(8)
            .mskSSN4.Text = data(9)
            .mskSSN5.Text = data(10)
        End With
    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA720"
                SaveRCA720()
        End Select
    End Sub
    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearScreenToolStripMenuItem.Click
        '--- Select Usercontrol To Clear
        Select Case ReportSelection
            Case "RCA720"
                RCA720.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintScreenToolStripMenuItem.Click
        TELTANORFormPrinter.PrintForm(CType(Me, Form), True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClose.Click
        Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        'showform
        Try
            With EntryPoint.JobScriptForm
                ' Lines already carry their own line breaks, so they are joined with no separator.
                ' Any failure while showing the script is swallowed.
                .RichText = Join(holdJobScript, "")
                .Show()
            End With
        Catch ex As Exception

        End Try
    End Sub


#Region " *** RCA720 HANDLING FUNCTIONS *** "

    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, TELTANORStatusStripMode.ENTRY, DATA_FORM_MODE.NOSEARCH)
    End Sub

    ''' <summary>
    ''' Returns True for Nothing, an empty string, or a string of only spaces, because RTrim removes
    ''' trailing spaces before the length check.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean

        BlankStringValue = False

        If Len(RTrim(strValue)) < 1 Then
            BlankStringValue = True
        End If

    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        Dim FormCaptionLength As Long
        Dim iLoop As Long
        Dim strLeftCaption As String
        Dim strMiddleCaption As String
        Dim strRightCaption As String
        Dim strSpaces As String
        Dim Idx As Long

        strLeftCaption = strTitle
        strRightCaption = "TELTANOR/OASIS"
        ' Built from the user's year, district number and district name, with trailing spaces
        ' removed from the name.
        strMiddleCaption = "Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " - " & RTrim(TELTANORClass.UserDiName)

        FormCaptionLength = 120

        ' Half of the width left over from 120 characters goes into each of the two gaps. For
        ' example, with a 44-character title, a 30-character middle and a 14-character right part,
        ' 32 remain and each gap is 16 spaces. If the parts exceed 120, Idx is negative, the loop
        ' runs zero times and no padding is added.
        Idx = ((FormCaptionLength - (Len(strLeftCaption) + Len(strMiddleCaption) + Len(strRightCaption))) \ 2)

        strSpaces = ""

        For iLoop = 1 To Idx
            strSpaces = strSpaces & " "
        Next iLoop

        ' The parts are joined in the order left, middle, right.
        Text = strLeftCaption & strSpaces & strMiddleCaption & strSpaces & strRightCaption

    End Sub

    ''' <summary>
    ''' Shared, so it reads the selection and MasterFileID from EntryPoint's form, whose MyLinkNode
    ''' must be set. The preset is stored under that MasterFileID.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        Select Case EntryPoint._RCA720form.ReportSelection
            Case "RCA720"
                dataRCA720 = x
                SaveUserPreset(EntryPoint._RCA720form.MyLinkNode.MasterFileID, dataRCA720)
        End Select
    End Sub
    ''' <summary>
    ''' Returns Nothing for any selection other than RCA720, which RetrieveRCA720 treats as no
    ''' preset.
    ''' </summary>
    Public Shared Function RetrieveData() As String()
        Select Case EntryPoint._RCA720form.ReportSelection
            Case "RCA720"
                dataRCA720 = GetUserPreset(EntryPoint._RCA720form.MyLinkNode.MasterFileID)
                Return dataRCA720
        End Select
        Return Nothing
    End Function

    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        EntryPoint.SetJobHistoryMenuState(tsmRecentJobs) '--- Sets Status Of History Button And Handles Recently Submitted Jobs Update
    End Sub

    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        '--- Show Recent Jobs
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub

    ''' <summary>
    ''' Supplies the window-menu entry, the caption and the last-job link text. It uses the trimmed
    ''' description of the link node when one is set, and the built-in default otherwise.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

#End Region


End Class
