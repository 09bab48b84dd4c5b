' Runs a Windows Forms screen that hosts a ucRCA740 control, checks its fiscal-year and
' retirement-system inputs, and sends a job request through the shared _SocketProxyJobMenu. Submit
' then blocks in DoEvents loops until ProcessReport or HandleTimeout clears the shared
' _IsSearching and _IsProcessing flags. While the job runs, ProcessReport stores the job number
' and gathers script chunks into the shared holdJobScript array, which the View Job Script menu
' displays. Presets are saved and restored as a string array through the shared SaveData and
' RetrieveData, which reach the form through _RCA740form. Nearly every action branches on
' ReportSelection, which LoadSelection must set before the form loads.
Option Explicit On
Option Strict On

Imports QSSSystem.QSSNetBase.CoreRoutines
Imports QSSSystem.QSSNetBase
Imports System.ComponentModel
Imports QSSSystem.QSSNetBase.QSSGlobal

Imports QSSSystem.GUI

Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations.SocketEnumerations
Imports QSSSystem.ConstantsAndStructures.QSSDataStructures

Public Class frmRCA740

    ''' <summary>
    ''' Shared flag that is true while Submit waits for the first server callback. ProcessReport and
    ''' HandleTimeout clear it, and that ends Submit's first wait loop.
    ''' </summary>
    Private Shared _IsSearching As Boolean = False
    ''' <summary>
    ''' Shared flag that ProcessReport sets on every callback. It is cleared only by the error and
    ''' end-of-data branches or by HandleTimeout, and Submit's second loop waits until then.
    ''' </summary>
    Private Shared _IsProcessing As Boolean = False
    Friend RCA740 As New ucRCA740
    ''' <summary>
    ''' Shared, so one value serves every instance. The ReportSelection property uppercases it on
    ''' both set and get.
    ''' </summary>
    Private Shared _ReportSelection As String
    Friend snapshotFile() As String
    Friend snapshotSize As Integer
    Friend retrieveClick As Boolean = False
    Private _SSManager As QSSStatusStripManager
    ''' <summary>
    ''' error message for calling form
    ''' </summary>
    ''' <remarks></remarks>
    Friend errorMsg As String

    ''' <summary>
    ''' Shared job-script buffer. Submit resets it to two empty slots, and ProcessReport grows it
    ''' with ReDim Preserve, writing from index intJobScriptEntries.
    ''' </summary>
    Public Shared holdJobScript(1) As String
    ''' <summary>
    ''' Number of script lines stored so far for the current submit, which is also the next free
    ''' index in holdJobScript.
    ''' </summary>
    Private intJobScriptEntries As Integer
    Friend ReportName As String = ""
    ''' <summary>
    ''' Shared copy of the last preset array that was saved or retrieved.
    ''' </summary>
    Private Shared dataRCA740(100) As String
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared highlight state. The PinkChanged event, Ctrl+H and GetRequiredFields all change it.
    ''' </summary>
    Private Shared _PinkON As Boolean
    Private _ReportMessage As String
    Private _StatusMessage As String
    Private _DEFAULTDESC As String = "Year End Retirement Control Data Rollover (RCA740)"

    ''' <summary>
    ''' The shared constructor runs once per type, so one subscription keeps _PinkON in step with
    ''' every highlight-mode change.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub

    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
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
    ''' <summary>
    ''' Reading this before anything has been set calls ToUpper on Nothing and throws a
    ''' NullReferenceException.
    ''' </summary>
    Friend Property ReportSelection() As String
        Get
            Return _ReportSelection.ToUpper
        End Get
        Set(ByVal Value As String)
            _ReportSelection = Value.ToUpper
        End Set
    End Property

    Private Sub frmRCA740_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmRCA740_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SetUpStatusStrips()
        Icon = GetQSSIcon("icoCONTACT24")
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
        ' Only "RCA740" adds the control, sizes the form and registers required fields. Any other
        ' selection leaves the form without its input control.
        Select Case _ReportSelection
            Case "RCA740"
                With RCA740
                    .Left = 40
                    .Top = 80
                    Me.Visible = False
                    Me.Controls.Add(RCA740)
                    ' The form is sized from the control's size plus margins. For example, a 600 x
                    ' 400 control gives a 700 x 570 form.
                    Size = New Size(ucRCA740.MySize.Width + 100, ucRCA740.MySize.Height + 170)
                End With
                SetFormTitle("Year End Retirement Control Data Rollover (RCA740)")
                GetRequiredFields()
        End Select
        Call SetJobHistoryMenuState(tsmRecentJobs)

        WindowMenu_Add(Me, Description(), False)
    End Sub

    Private Sub frmRCA740_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            ' The caption is rebuilt on every paint. Exceptions are swallowed so that painting
            ' never fails.
            SetupFormCaption(Me, Description(), GetDistrictString(), "QSS/OASIS")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmRCA740_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        BringToFront()
    End Sub

    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles MyBase.KeyUp
        ' NOTE: Do not add anything in here that will interfere with the activeX control's use of function or other keys
        If (e.Control AndAlso e.KeyCode = Keys.H) Then
            ' Ctrl+H only flips the in-memory flag and re-applies highlighting. The user setting
            ' read in GetRequiredFields is left unchanged.
            _PinkON = Not _PinkON
            If (_PinkON) Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Registers the control's required fields with the highlighter, then applies the user's
    ''' auto-highlight setting, replacing any value that PinkChanged set earlier.
    ''' </summary>
    Private Sub GetRequiredFields()
        Dim rfields() As Control = RCA740.GetRequiredFields
        RequiredFieldsHighlighter.RegisterForm(Me, rfields)

        ' Get flag from settings
        _PinkON = SettingsAutoHighlightRequiredFields
        If (_PinkON) Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub
    ''' <summary>
    ''' Writes through the _RCA740form instance, but the backing field is Shared, so every instance
    ''' sees the change. It must run before Load for the control to be added.
    ''' </summary>
    Public Shared Sub LoadSelection(ByVal selectTree As String)
        _RCA740form.ReportSelection = selectTree
    End Sub

    Friend Sub DisplayMsg(ByVal msg As String)
        _SSManager.setStatusMessage(msg)
    End Sub
    Private Sub tlStrpBttnSubmit_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSubmit.Click
        Submit()
    End Sub

    Private Sub Submit()
        Dim holdCommand As String = ""
        Dim command1, command2 As String
        Dim startTime As DateTime
        Dim nowTime As TimeSpan


        ' Clears the script buffer so that View Job Script shows only the lines from this request.
        intJobScriptEntries = 0
        ReDim holdJobScript(1)

        frmJobScript.RichTextBox1.Clear()

        Select Case ReportSelection
            Case "RCA740"
                ' A failed check leaves its message in the status strip and sends nothing.
                If (Not CheckRCA740()) Then Exit Sub
                DisplayMsg("")
                ' holdCommand, as it stands after this call, becomes the data string of the server
                ' command sent below.
                ucRCA740.Send(holdCommand)
        End Select

        command1 = "03"    'must be 03
        command2 = "01"    'must be 01 (Confirmation)
        Select Case _ReportSelection
            Case "RCA740"
                command1 = "03"    'must be 03
                command2 = "01"    'must be 01 (Confirmation)
        End Select


        ' Prepares the shared callback object for a new request: no caching, and earlier records
        ' are discarded.
        _SCBJobMenu._MyLocalName = "_SCBJobMenu"
        _SCBJobMenu._MyConsumerFormName = Me.Name
        _SCBJobMenu.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING
        _SCBJobMenu.ResetRecords()
        _IsSearching = True
        _ReportMessage = ""
        _StatusMessage = ""
        __LastJobTime = Now()
        __LastLinkNodeText = Description()
        ' Removing before adding keeps exactly one subscription, even if an earlier submit left
        ' the handlers attached, so ProcessReport is never called twice for one message.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        AddHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        AddHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
        DisplayMsg("Sending Request ...")
        _SocketProxyJobMenu.SendCommand(New ServerCommandInfo(_SocketProxyJobMenu.TaskInfo, command1, command2, "00", "Y", holdCommand))
        startTime = Now
        nowTime = Now - startTime
        ' Polls with DoEvents so the UI keeps processing events. At 120 seconds HandleTimeout
        ' clears both flags, which ends this loop and skips the next one.
        Do While _IsSearching
            Application.DoEvents()
            nowTime = Now - startTime
            If nowTime.TotalSeconds >= 120 Then
                HandleTimeout(Nothing)
                DisplayMsg("Request timed out after 2 minutes.  Request cancelled.")
            End If
        Loop

        ' This loop has no time limit. It ends only when a callback reaches a branch that clears
        ' _IsProcessing, or when HandleTimeout runs.
        Do While _IsProcessing
            Application.DoEvents()
        Loop

        ' The prefix of the message picks the dialog: "Error" shows a critical box, "Job launched:
        ' " an information box. Any other non-empty text only reaches the status strip.
        If _ReportMessage <> "" Then
            DisplayMsg(_StatusMessage)
            If _ReportMessage.StartsWith("Error") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Critical, "Launch Job")
            ElseIf _ReportMessage.StartsWith("Job launched: ") Then
                MsgBox(_ReportMessage, MsgBoxStyle.Information, "Launch Job")
            End If
        End If

        CheckJobComplete()
        Call SetJobHistoryMenuState(tsmRecentJobs)

        ' Handlers are detached whatever the outcome, so later traffic on the shared callback does
        ' not reach this form.
        RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
        RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout

    End Sub

    ''' <summary>
    ''' Stops at the first failed check and leaves a message in the status strip. Exit Function
    ''' returns the function's default value, False, so the returnOK assignments before it do not
    ''' set the result.
    ''' </summary>
    Private Function CheckRCA740() As Boolean
        Dim returnOK As Boolean = True

        With RCA740
            If Not IsNumeric(.qtbOldFY.Text) Then
                DisplayMsg("Old Fiscal year is required")
                returnOK = False
                Exit Function
            End If

            If Not IsNumeric(.qtbNewFY.Text) Then
                DisplayMsg("New Fiscal year is required")
                returnOK = False
                Exit Function
            End If

            Dim values() As String = .ucRetSys1.GetValues(True)
            For Each element As String In values
                ' Non-numeric entries, such as blanks, are accepted. Numeric entries must fall
                ' between 1 and 5, so "0" or "6" is rejected.
                If IsNumeric(element) Then
                    If CInt(element) < 1 OrElse CInt(element) > 5 Then
                        DisplayMsg("Retirement System value must be blank or 1, 2, 3, 4, or 5")
                        returnOK = False
                        Exit Function
                    End If
                End If
            Next
        End With

        Return returnOK

    End Function

    ''' <summary>
    ''' Runs on the server-timeout event and on Submit's 120-second check. It detaches both handlers
    ''' and clears both flags so that both wait loops in Submit end.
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
    ''' Dispatches on the header's command, option and status codes. Setting _IsProcessing and
    ''' clearing _IsSearching on entry moves Submit from its first wait loop to its second.
    ''' </summary>
    Protected Friend Sub ProcessReport(ByVal sender As Object, ByRef MH As QSSSystem.QSSNetBase.QSSSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As QSSSystem.QSSNetBase.QSSSocketProxy.ServerRequestStatus)

        _IsProcessing = True
        _IsSearching = False
        Dim strData As String
        Dim count As Integer

        Dim x As Double, q As Double

        Select Case MH.strCmd
            Case "01"

                Select Case MH.strOption
                    Case "01"
                        Select Case MH.strStatus
                            ' Statuses 00 and 01 need no action, and processing continues with
                            ' later callbacks.
                            Case "00", "01"
                            Case "02", "03"
                                ' The code joins the three two-character fields. For example,
                                ' command 01, option 01 and status 02 gives "(code:010102)".
                                _StatusMessage = "Error launching Job! (code:" & MH.strCmd & MH.strOption & MH.strStatus & ")"
                                _ReportMessage = _StatusMessage
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                                Exit Sub
                        End Select
                End Select

            Case "03"

                Select Case MH.strOption
                    Case "00"
                        ' A blank first four characters means no job number, which ends
                        ' processing. Otherwise the first ten characters, trimmed, become the job
                        ' number, and _IsProcessing stays set while script chunks arrive.
                        If CoreRoutines.BlankStringValue(Strings.Left(strInfo, 4)) Then  ' no job #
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
                        'display confirm job msg
                        booServerResponse = True

                    Case "01"
                        Select Case MH.strStatus
                            ' Status 01 carries nothing to store. Status 02 carries a script
                            ' chunk, and any other status marks the end of the data.
                            Case "01"

                            Case "02"
                                ' The sender must be a QSSSocketProxy. Otherwise the cast throws
                                ' an InvalidCastException.
                                If CType(sender, QSSSocketProxy).ServerDataType = "MPE" Then
                                    count = 72
                                Else
                                    count = 128
                                End If
                                ' Splits the chunk into fixed-width lines of 72 (MPE) or 128
                                ' characters. For example, 300 characters at 128 gives 2,
                                ' plus 1 for the remainder is 3, which makes 3 lines
                                ' starting at 1, 129 and 257, the last one 44 characters long.
                                x = strInfo.Length \ count

                                If strInfo.Length Mod count <> 0 Then
                                    x = x + 1
                                End If
                                ' The new upper bound is x plus the existing count, so one slot is
                                ' left spare. For example, with 0 entries and x = 3, indexes 0 to
                                ' 3 exist and 0 to 2 are filled.
                                ReDim Preserve holdJobScript(CInt(x) + intJobScriptEntries)

                                For q = 1 To x

                                    strData = getJobScriptLine(Mid(strInfo, 1 + ((CInt(q) - 1) * count), count))
                                    holdJobScript(CInt(q - 1) + intJobScriptEntries) = strData
                                Next
                                ' Advances the write position so the next chunk appends after this
                                ' one.
                                intJobScriptEntries += CInt(x)
                            Case Else
                                RemoveHandler _SCBJobMenu.NotifyProcessCommand, AddressOf ProcessReport
                                RemoveHandler _SCBJobMenu.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select

                End Select
        End Select

    End Sub

    ''' <summary>
    ''' The View Job Script menu joins these lines with an empty separator, so the only line breaks
    ''' in the script come from here.
    ''' </summary>
    Private Function getJobScriptLine(ByVal s1 As String) As String
        Dim total As String = ""

        ' A chunk that is "PACT" once trimmed becomes " !PACT" with no line break. Every other chunk is
        ' trimmed, given a leading space and ends with a line break.
        If s1.Trim = "PACT" Then
            total &= " " & "!" & s1.Trim
        Else
            total &= " " & s1.Trim & Environment.NewLine
        End If

        Return total
    End Function

    Private Sub tlStrpBttnClear_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClear.Click
        Select Case ReportSelection
            Case "RCA740"
                RCA740.ClearField()
        End Select
    End Sub

    Private Sub tlStrpBttnPrtScreen_Click(sender As Object, e As EventArgs) Handles tlStrpBttnPrtScreen.Click
        QSSFormPrinter.PrintForm(CType(Me, Form), True, True)

    End Sub

    Private Sub tlStrpBttnSave_Click(sender As Object, e As EventArgs) Handles tlStrpBttnSave.Click
        Select Case ReportSelection
            Case "RCA740"
                SaveRCA740()
        End Select
    End Sub


    ''' <summary>
    ''' Preset layout: slot 0 holds the old year, 1 the new year, 2 the district, 3 to 7 the
    ''' retirement-system values, and 8 and 9 the first character of each combo. The remaining slots
    ''' of the 101-slot array stay Nothing.
    ''' </summary>
    Public Sub SaveRCA740()
        Dim dataArray(100) As String
        With RCA740
            dataArray(0) = .qtbOldFY.Text
            dataArray(1) = .qtbNewFY.Text
            dataArray(2) = .qcbDistricts.Text

            Dim values(4) As String
            ' The five-slot allocation above is replaced by whatever GetValues returns. Fewer than
            ' five values would make the reads below go out of range.
            values = .ucRetSys1.GetValues(True)
            dataArray(3) = values(0)
            dataArray(4) = values(1)
            dataArray(5) = values(2)
            dataArray(6) = values(3)
            dataArray(7) = values(4)
            ' An empty combo text gives an empty string.
            dataArray(8) = Strings.Left(.qcbRetirementBase.Text, 1)
            dataArray(9) = Strings.Left(.qcbMaximumEarnings.Text, 1)

        End With

        SaveData(dataArray)

    End Sub

    Private Sub tlStrpBttnRetrieve_Click(sender As Object, e As EventArgs) Handles tlStrpBttnRetrieve.Click, RetrievePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA740"
                RetrieveRCA740()
                BringToFront()
        End Select
    End Sub

    Private Sub RetrieveRCA740()
        Dim dataArray() As String
        ' RetrieveData returns Nothing for any selection other than RCA740, which the guard below
        ' handles.
        dataArray = RetrieveData()

        'now load fields with values
        If dataArray Is Nothing OrElse dataArray.Length = 0 OrElse dataArray(0) Is Nothing Then Exit Sub
        ' Assumes the stored preset has at least ten slots, laid out as SaveRCA740 writes them.
        With RCA740
            .qtbOldFY.Text = dataArray(0)
            .qtbNewFY.Text = dataArray(1)
            .qcbDistricts.Text = dataArray(2)

            Dim values(4) As String
            values(0) = dataArray(3)
            values(1) = dataArray(4)
            values(2) = dataArray(5)
            values(3) = dataArray(6)
            values(4) = dataArray(7)
            .ucRetSys1.SetValues(values)
            SelectItemByString(.qcbRetirementBase, dataArray(8), True, True, -1, -1)
            SelectItemByString(.qcbMaximumEarnings, dataArray(9), True, True, -1, -1)
        End With


    End Sub

    Private Sub CancelCloseF12ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CancelCloseF12ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SavePresetsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SavePresetsToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA740"
                SaveRCA740()
        End Select
    End Sub

    Private Sub ClearScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearScreenToolStripMenuItem.Click
        Select Case ReportSelection
            Case "RCA740"
                RCA740.ClearField()
        End Select
    End Sub

    Private Sub SubmitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SubmitToolStripMenuItem.Click
        Submit()
    End Sub

    Private Sub PrintScreenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintScreenToolStripMenuItem.Click
        QSSFormPrinter.PrintForm(CType(Me, Form), True, True)
    End Sub

    Private Sub tlStrpBttnClose_Click(sender As Object, e As EventArgs) Handles tlStrpBttnClose.Click
        Me.Close()
    End Sub

    Private Sub ViewJobScriptToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ViewJobScriptToolStripMenuItem.Click
        Try
            With JobScriptForm
                ' Each stored line already carries its own break, so an empty separator is used.
                ' Any failure is swallowed, so the menu just does nothing.
                .RichText = Join(holdJobScript, "")
                .Show()

            End With
        Catch ex As Exception

        End Try

    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub SetUpStatusStrips()
        _SSManager = New QSSStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, False, False, True, True, True, True, QSSStatusStripMode.ENABLE_CHANGED_EVENTS, DATA_FORM_MODE.NONE_DATA_FORM)
    End Sub
    ''' <summary>
    ''' RTrim and Len treat Nothing as empty, so Nothing also counts as blank. ProcessReport calls
    ''' CoreRoutines.BlankStringValue, not this method.
    ''' </summary>
    Friend Function BlankStringValue(ByVal strValue As String) As Boolean
        '------------------------------------------------------------------------------------
        ' Procedure:	BlankStringValue
        ' Purpose:		Checks to see if a string value is really blank (or empty)
        '				Returns true if string is empty or filled with all blanks
        ' Returns:		Boolean
        ' Arguments:	strValue 	- String value to be checked whether it is empty (blank)
        '------------------------------------------------------------------------------------
        Dim boolResult As Boolean = False

        If Len(RTrim(strValue)) < 1 Then
            boolResult = True
        End If

        BlankStringValue = boolResult

    End Function

    Friend Sub SetFormTitle(ByVal strTitle As String)
        '-----------------------------------------------------------------------------------------------------
        ' Procedure:	SetFormTitle
        ' Purpose:		Sets the form text to appear on the current window in the taskbar
        '				Uses the name of the form such as Date Labels, and appends in the name of the district
        ' Returns:		Nothing
        ' Arguments:	strTitle	- Title of the form
        '-----------------------------------------------------------------------------------------------------
        Dim title1 As String = strTitle
        Dim title2 As String = "QSS/OASIS"
        Dim title3 As String = "Year: " & QSSClass.UserYear & " Dist: " & QSSClass.UserDiNo & " - " & RTrim(QSSClass.UserDiName)

        ' The spare width is split equally on both sides of title3. For example, lengths 50, 9 and
        ' 31 give (120 - 90) \ 2 = 15 spaces each. When the titles exceed 120 characters the value
        ' is negative, the loop does not run, and no padding is added.
        Dim padLen As Long = (120 - (Len(title1) + Len(title2) + Len(title3))) \ 2
        Dim padBlanks As String = ""
        For index As Long = 1 To padLen
            padBlanks &= " "
        Next
        ' The order is the form title, then the year and district, then "QSS/OASIS".
        Text = title1 & padBlanks & title3 & padBlanks & title2

    End Sub
    ''' <summary>
    ''' This method is Shared, so it reaches the selection and the link node through _RCA740form. If
    ''' MyLinkNode is Nothing, reading MasterFileID throws.
    ''' </summary>
    Public Shared Sub SaveData(ByVal x() As String)
        Select Case _RCA740form.ReportSelection
            Case "RCA740"
                dataRCA740 = x
                ' The preset is stored under the link node's MasterFileID, the same key
                ' RetrieveData reads.
                SaveUserPreset(_RCA740form.MyLinkNode.MasterFileID, dataRCA740)
        End Select
    End Sub

    Public Shared Function RetrieveData() As String()
        Select Case _RCA740form.ReportSelection
            Case "RCA740"
                dataRCA740 = GetUserPreset(_RCA740form.MyLinkNode.MasterFileID)
                Return dataRCA740

        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Refreshes the Recent Jobs state each time the File menu opens, so jobs launched since the
    ''' last refresh are reflected.
    ''' </summary>
    Private Sub FileToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles FileToolStripMenuItem.DropDownOpening
        Call SetJobHistoryMenuState(tsmRecentJobs)
    End Sub
    Private Sub tsmRecentJobs_Click(sender As Object, e As EventArgs) Handles tsmRecentJobs.Click
        frmRecentJobs.UpdateGrid()
        frmRecentJobs.Show()
    End Sub
    ''' <summary>
    ''' Without a link node the fixed default text is used. Otherwise the node's description is
    ''' trimmed and used as the window-menu and caption text.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        End If
        Return Trim(_MyLinkNode.Description)
    End Function
End Class
