' Opens, closes or reopens a monthly reporting period for either the STRS or the PERS retirement
' system, using the first four characters of the form's description to choose between them.
' Choosing a month or leaving the year box calls GetData, which hands search parameters to the
' MTransCtl object and waits for its NotifyGetRecordsDone event. TransCtlDataRcvd then stores the
' record's status in _OrigStatus and relabels the save buttons. SaveData builds _XferRecord with
' the next status and sends it through MTransCtl.Update, and FinishedUpdating handles the result.
' Each event handler is attached just before its request and removed in its callback, and
' FormHolding disables the controls while a request is outstanding.
Imports QSSSystem.ConstantsAndStructures.QSSEnumerations
Imports QSSSystem.QSSNetBase
Imports QSSSystem.QSSNetBase.QSSGlobal
Imports QSSSystem.Databases.RETSYS
Imports QSSSystem.QSSNetBase.CoreRoutines


Friend Class frmTransCtl
    Inherits Form

    Private WithEvents _RetMaster As New RetMaster
    Private WithEvents _MTransCtl As New MTransCtl

    Public Property MyLinkNode As LinkNode
    Private _SSManager As QSSStatusStripManager

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmTransCtl_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) _
        Handles Me.FormClosing
        ' Save form settings
        If WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsTRANSCTLFormLocSize)
        End If

        _CloseCancelled = False
        e.Cancel = False
    End Sub

    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SetUpStatusStrips()

        SetupMenuIcons()
        SetupToolbar()
        SetupFormLocSize(Me, SettingsTRANSCTLFormLocSize, False)

        FormHolding(True)
        qtxtYear.Text = getFullYear(QSSClass.UserYear)


        ' On first load _TypeDisp is still Nothing, so with no link node Description() returns the
        ' STRS default text and this yields "STRS".
        _TypeDisp = Microsoft.VisualBasic.Left(Description(), 4)

        If _TypeDisp = "PERS" Then
            LoadPERSMonthAndIDCombo(qcboMonth)
            ' PERS months are indexed from January, so in March (Now.Month = 3) index 2 is
            ' selected.
            Dim monthIndex As Integer = Now.Month - 1
            ' Setting SelectedIndex raises SelectedIndexChanged, which runs the first lookup when
            ' the year is numeric.
            qcboMonth.SelectedIndex = monthIndex
        Else
            LoadSTRSMonthAndIDCombo(qcboMonth)
            Dim monthIndex As Integer = Now.Month - 1
            ' STRS months are shifted by six, so July selects index 0. In October, 9 - 6 = 3, and
            ' in March, 2 + 6 = 8.
            If Now.Month > 6 Then
                monthIndex = monthIndex - 6
            Else
                monthIndex = monthIndex + 6
            End If
            qcboMonth.SelectedIndex = monthIndex
        End If

        ' The Mode setter may downgrade this to dfmGet, which leaves the save buttons disabled.
        Mode = DATA_FORM_MODE.dfmEdit

        WindowMenu_Add(Me, Description(), False)
    End Sub

    Private Sub frmTransCtl_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Try
            ' The caption is rebuilt on every paint, and any exception is discarded so it cannot
            ' break painting.
            SetupFormCaption(Me, Description(), GetDistrictString(), "QSS/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        Activate()
    End Sub

#Region "Data Form Mode"

    ' determines if form can be in entry mode
    Private _MyMode As DATA_FORM_MODE

    Public Property Mode() As DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal datafrmMode As DATA_FORM_MODE)
            ' for data viewers, only display mode is allowed.
            If datafrmMode <> DATA_FORM_MODE.dfmGet Then
                ' Any mode other than dfmGet requires the link node's SecurityFlag to be "W".
                ' Otherwise the form is forced into display-only mode.
                If _MyLinkNode.SecurityFlag <> "W" Then
                    datafrmMode = DATA_FORM_MODE.dfmGet
                End If
            End If

            _MyMode = datafrmMode
            DisplayMode()
            SetFormMode()
        End Set
    End Property

#End Region


#Region "Toolbar and Menu Event Handlers"

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles tsbClose.Click, tsmClose.Click
        CloseForm(sender)
    End Sub

    Private Sub tsbSaveClose_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles tsbSaveClose.Click, tsmSaveClose.Click
        ' FinishedUpdating reads _SaveClose to decide whether a successful save also closes the
        ' form.
        _SaveClose = True
        SaveData(Nothing)
    End Sub

    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles tsbSave.Click, tsmSave.Click
        _SaveClose = False
        SaveData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles tsbPrintForm.Click, tsmPrint.Click
        PrintForm()
    End Sub

    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) _
        Handles tsbClose.MouseEnter, tsbPrintForm.MouseEnter, tsbSaveClose.MouseEnter, tsbSave.MouseEnter, tsmFile.MouseEnter, tsmOptions.MouseEnter
        ' The form takes focus when the pointer hovers over the toolbar or menu only if the user
        ' setting asks for it.
        If SettingsActivateWindowOnMouseHover Then
            Activate()
        End If
    End Sub

#End Region

#Region "Form initialization and Status Strip functions"

    Private Sub SetUpStatusStrips()
        _SSManager = New QSSStatusStripManager(Me)
        ' The status strip starts in dfmGet mode regardless of the form's eventual Mode.
        _SSManager.SetUpStatusStrips(True, True, True, True, False, True, True, True, True, QSSStatusStripMode.DataForm, DATA_FORM_MODE.dfmGet)
    End Sub

    ' used to setup images on menu items, tooltips etc. Since bitmaps now used, simply set 
    ' tooltip text on images
    Private Sub SetupMenuIcons()
        Icon = GetQSSIcon("icoCONTACT24")
        tsmSave.ToolTipText = "Save"
        tsmSave.Image = GetQSSIcon("icoDISJ24").ToBitmap
        tsmSaveClose.ToolTipText = "Save and Exit"
        tsmSaveClose.Image = GetQSSIcon("icoFOLDERANDDISK24").ToBitmap
        tsmPrint.ToolTipText = "Print this Form"
        tsmPrint.Image = GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        tsmClose.Text = "Exit"
        tsmClose.ToolTipText = "Close this Form"
        tsmClose.Image = GetQSSIcon("icoEXITS24").ToBitmap

    End Sub

    Private Sub SetupToolbar()
        ' These labels show the keyboard shortcuts, and TransCtlDataRcvd later replaces the Save
        ' texts with wording for the current period status.
        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = GetQSSIcon("icoDISJ24").ToBitmap
        tsbClose.Text = "Exit"
        tsbClose.ToolTipText = "Close this Form [F12]"
        tsbClose.Image = GetQSSIcon("icoEXITS24").ToBitmap
        tsbSaveClose.ToolTipText = "Save and Exit [Ctrl + F9]"
        tsbSaveClose.Image = GetQSSIcon("icoFOLDERANDDISK24").ToBitmap
        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = GetQSSIcon("icoPRINTSCREEN24").ToBitmap
    End Sub


#End Region

#Region "Numeric Key Processing to trap clipboard oasis_operator entries and just enter numerics into text boxes"

    Private Function getDisplayedName(ByVal emp As Employee) As String
        Dim nameBuilder As New System.Text.StringBuilder

        With nameBuilder
            .Append(Trim(emp.LastName))
            .Append(",")
            .Append(Space(1))
            .Append(Trim(emp.FirstName))
            If Trim(emp.MiddleInitial) IsNot Nothing Then
                .Append(Space(1))
                .Append(Trim(emp.MiddleInitial))
            End If
        End With
        Return nameBuilder.ToString
    End Function

    Private Sub NumericKeyPressCheck(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles qtxtYear.KeyPress
        'Don't Want to Hide this event so do this on most all Textboxes because of Clipboard
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
        End If
        If Asc(e.KeyChar) = 8 Then
            e.Handled = False
        End If
    End Sub

#End Region

#Region "Validation Functions"

    Public Function ValidateData() As Boolean
        ' The year check runs first, so a three-character year is reported even when no month is
        ' chosen either.
        ValidateData = True
        ' The year must be at least four characters long and numeric. A month index below 0
        ' counts as no month selected.
        If Len(qtxtYear.Text) < 4 Or Not IsNumeric(qtxtYear.Text) Then
            DisplayStatus("You must enter a valid Year before saving.")
            Try
                ' Focus failures are ignored, so validation still returns its result.
                qtxtYear.Focus()
            Catch ex As Exception
            End Try
            Return False
        ElseIf qcboMonth.SelectedIndex < 0 Then
            DisplayStatus("You must select a Month before saving.")
            Try
                qcboMonth.Focus()
            Catch ex As Exception
            End Try
            Return False
        End If

        ValidateData = True

    End Function

#End Region

#Region "Public Sub SaveData(ByVal data As Object)"

    Private Function GetStatusString(ByVal Status As String) As String
        Dim S As String = " "
        Try
            ' Status codes are compared trimmed and in upper case, so "o " maps to "Open". A blank
            ' or unknown code maps to "New". If an exception occurs, the single-space default is
            ' returned.
            Select Case Trim(Status).ToUpper
                Case "O"
                    S = "Open"
                Case "C"
                    S = "Closed"
                Case "R"
                    S = "Reopened"
                Case Else
                    S = "New"
            End Select
        Catch ex As Exception
        End Try
        Return S
    End Function

    Public Sub SaveData(ByVal data As Object)

        If ValidateData() Then
            ' Controls stay disabled until FinishedUpdating releases them.
            FormHolding(True)
            ZeroPad(QSSClass.UserDiNo, 3)
            PopXferRecord()
            ' The handler is added per save and removed in FinishedUpdating, so repeated saves
            ' never deliver more than one callback each.
            AddHandler _MTransCtl.NotifyRecordUpdated, AddressOf FinishedUpdating
            _MTransCtl.Update(_MySocketProxy, _XferRecord)
            ' Calling the month handler directly issues a fresh lookup for the same year and
            ' month, which rebuilds the status label and the button captions.
            Me.qcboMonth_SelectedIndexChanged(Nothing, New EventArgs)
            _KeepMsg = False
            If _TypeDisp = "PERS" Then
                If (Not _PERSDataForm Is Nothing) AndAlso (Not _PERSDataForm.IsDisposed) Then
                    ' Month items begin with a two-digit number; for example, text starting "07"
                    ' passes IsNumeric and is sent as month 7.
                    If _PERSDataForm.Visible AndAlso IsNumeric(Microsoft.VisualBasic.Left(qcboMonth.Text, 2)) Then
                        ' An open, visible PERS data form is told which period changed so it can
                        ' react. A closed or hidden one is skipped.
                        _PERSDataForm.ReportingPeriodWasUpdated(CInt(CoreRoutines.getFullYear(qtxtYear.Text)), CInt(Microsoft.VisualBasic.Left(qcboMonth.Text, 2)))
                    End If
                End If
            ElseIf _TypeDisp = "STRS" Then
                If (Not _STRSDataForm Is Nothing) AndAlso (Not _STRSDataForm.IsDisposed) Then
                    If _STRSDataForm.Visible AndAlso IsNumeric(Microsoft.VisualBasic.Left(qcboMonth.Text, 2)) Then
                        _STRSDataForm.ReportingPeriodWasUpdated(CInt(CoreRoutines.getFullYear(qtxtYear.Text)), CInt(Microsoft.VisualBasic.Left(qcboMonth.Text, 2)))
                    End If
                End If
            End If

        End If

    End Sub

    Private Sub PopXferRecord()
        Try
            With _XferRecord
                ' The system code follows the description prefix: "01" for STRS, "02" for anything
                ' else.
                If Microsoft.VisualBasic.Left(Description(), 4) = "STRS" Then
                    .MtcRetSystem = "01"
                Else
                    .MtcRetSystem = "02"
                End If

                .MtcRepYear = qtxtYear.Text

                .MtcRepMonth = Microsoft.VisualBasic.Left(qcboMonth.Text, 2)

                ' The new status is derived from the status loaded by the last lookup: O becomes
                ' C, C becomes R, R becomes C, and none or unknown becomes O. Each code is padded
                ' to two characters.
                Select Case _OrigStatus
                    Case "O"
                        .MtcStatus = "C "
                    Case "C"
                        .MtcStatus = "R "
                    Case "R"
                        .MtcStatus = "C "
                    Case Else
                        .MtcStatus = "O "
                End Select

            End With

        Catch ex As Exception
        End Try

    End Sub

    ' occured after we did an update.
    ' update any form variables that are changed because of the SaveData
    ' set flags etc.
    ' then check if this save/update was part of a save and close or something else.
    Private Sub FinishedUpdating(ByVal success As Boolean, ByVal msg As String)

        ' The flags are reset before success is checked, so even a failed save clears the dirty
        ' state.
        _IsDirty = False
        _IsSaved = True
        RemoveHandler _MTransCtl.NotifyRecordUpdated, AddressOf FinishedUpdating
        FormHolding(False)
        If success Then
            If _SaveClose Then
                MessageBox.Show("Save succeeded", "Save", MessageBoxButtons.OK,
                                MessageBoxIcon.Exclamation)
                _SaveClose = False
                ' Exit Sub stops any further work after the form has begun closing.
                CloseForm(Nothing)
                Exit Sub
            Else
                DisplayStatus("Save succeeded")
                ' _KeepMsg stops later DisplayStatus calls from replacing "Save succeeded" on the
                ' strip until SaveData clears it.
                _KeepMsg = True

            End If
        Else
            If Not success Then
                MessageBox.Show("Save Failed" & vbNewLine & msg, "Save", MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
            End If
        End If

    End Sub

#End Region

#Region "Form manipulation and update functions"

    ' closes the form
    Public Sub CloseForm(ByVal caller As Object)
        ' Close raises FormClosing, which saves the window bounds and always lets the close
        ' proceed, and then FormClosed.
        _CloseCaller = caller
        Close()
        Exit Sub
    End Sub

    ' forces the dirty flag to be reset to false
    Public Sub ResetDirtyFlag()
        _IsDirty = False
    End Sub

    'Used to display the status message on the status strip.
    Protected Friend Sub DisplayStatus(ByVal message As String)

        Try
            ' Messages are logged even when _KeepMsg suppresses the status strip update.
            If STATUSLogging Then
                AppendToSTATUSLog(message, Name)
            End If
        Catch ex As Exception
        End Try

        If Not _KeepMsg Then
            Try
                ' The manager is created in Load, so messages raised before then are only logged.
                If _SSManager Is Nothing Then Exit Sub
                _SSManager.setStatusMessage(message)
            Catch ex As Exception
            End Try
        End If

    End Sub


    ' called when there is a mode changed from initial.
    Public Sub DisplayMode()

    End Sub


    Public Sub DisplayData()
    End Sub


    Public ReadOnly Property IsDirty() As Boolean
        Get
            Return _IsDirty
        End Get
    End Property

#End Region

#Region "Get The Data, Display the data"

    Private Sub GetData()
        ' The current parameters are copied, changed and assigned back so MTransCtl receives the
        ' full set.
        Dim searchParms As MTransCtl.MTransCtlSearchParms = _MTransCtl.SearchParms
        If Microsoft.VisualBasic.Left(Description(), 4) = "STRS" Then
            searchParms.RetirementSystem = MTransCtl.eRetirementSystem.STRS
        Else
            searchParms.RetirementSystem = MTransCtl.eRetirementSystem.PERS
        End If
        ' The month is the two-digit prefix of the combo text, and the year is cut to four
        ' characters.
        searchParms.Month = Microsoft.VisualBasic.Left(qcboMonth.Text, 2)
        searchParms.Year = Microsoft.VisualBasic.Left(qtxtYear.Text, 4)
        _MTransCtl.SearchParms = searchParms
        ' Fields are cleared before the request so values from the previous period never remain
        ' beside the new status.
        ClearFields()
        ' Attached per request and removed in TransCtlDataRcvd, so each lookup is handled once.
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        _MTransCtl.GetRecords(_MySocketProxy)

    End Sub

    Private Sub ClearFields()
        DisplayStatus("")
        qtxtDateOpened.Clear()
        qtxtDateClosed.Clear()
        qtxtDateReopened.Clear()
        qtxtAuditDate.Clear()
        qtxtAuditTime.Clear()
        qtxtAuditID.Clear()

    End Sub

    Private Sub TransCtlDataRcvd()
        Dim transCtl As M_TRANS_CTL
        Dim cb As String = ""
        ' _OrigStatus starts blank, so a failed or empty lookup makes the next save request status
        ' "O ".
        _OrigStatus = ""
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        Try
            transCtl = _MTransCtl.Requested_MTransCtl
        Catch
            ' If reading the result throws, the form jumps straight to FinishLoading so it is
            ' still released from holding.
            GoTo FinishLoading
        End Try
        ' A blank report year means no record exists for the period, so it is shown as "New" with
        ' "Open this reporting period".
        If Trim(transCtl.MtcRepYear) <> "" Then
            Try
                ' The save captions follow the same transitions PopXferRecord applies: open and
                ' reopened periods offer Close, and closed periods offer Reopen.
                Select Case Trim(transCtl.MtcStatus)
                    Case "O"
                        _OrigStatus = "O"
                        qlStatus.Text = GetStatusString(_OrigStatus)
                        cb = "Close this reporting period"
                    Case "C"
                        _OrigStatus = "C"
                        qlStatus.Text = GetStatusString(_OrigStatus)
                        cb = "Reopen this reporting period"
                    Case "R"
                        _OrigStatus = "R"
                        qlStatus.Text = GetStatusString(_OrigStatus)
                        cb = "Close this reporting period"
                    Case Else
                        _OrigStatus = ""
                        qlStatus.Text = GetStatusString(_OrigStatus)
                        cb = "Open this reporting period"
                End Select
                tsbSave.Text = cb
                tsmSave.Text = cb

                tsbSaveClose.Text = cb & " and Exit"
                tsmSaveClose.Text = cb & " and Exit"

            Catch ex As Exception
            End Try

            ' Zero dates are shown as empty boxes rather than formatted.
            If Not isZeroDate(transCtl.MtcDateClosed) Then
                qtxtDateClosed.Text = FormatQSSDateString(transCtl.MtcDateClosed, False)
            Else
                qtxtDateClosed.Text = ""
            End If
            If Not isZeroDate(transCtl.MtcDateOpened) Then
                qtxtDateOpened.Text = FormatQSSDateString(transCtl.MtcDateOpened, False)

            Else
                qtxtDateOpened.Text = ""
            End If
            If Not isZeroDate(transCtl.MtcDateReopened) Then
                qtxtDateReopened.Text = FormatQSSDateString(transCtl.MtcDateReopened, False)
            Else
                qtxtDateReopened.Text = ""
            End If

            Try
                If Not isZeroDate(transCtl.MtcAuditDate) Then
                    qtxtAuditDate.Text = FormatQSSDateString(transCtl.MtcAuditDate, False)
                Else
                    qtxtAuditDate.Text = ""
                End If
                ' An audit time of zero or less is treated as absent.
                If transCtl.MtcAuditTime > 0 Then
                    qtxtAuditTime.Text = HPTimetoStrMulti(transCtl.MtcAuditTime, "HH:mm:ss")
                Else
                    qtxtAuditTime.Text = ""
                End If
                qtxtAuditID.Text = transCtl.MtcAuditId
            Catch ex As Exception
            End Try

        Else
            qlStatus.Text = GetStatusString(_OrigStatus)
            cb = "Open this reporting period"
            tsbSave.Text = cb
            tsmSave.Text = cb

            tsbSaveClose.Text = cb & " and Exit"
            tsmSaveClose.Text = cb & " and Exit"

        End If

FinishLoading:
        ' The form is marked clean and released whether the lookup found a record, found none or
        ' failed.
        _IsDirty = False
        FormHolding(False)
        CloseProgress()
    End Sub

    ' disables the form's controls so that the user must wait for the web service to get the data before
    ' operating on this form again.
    Private Sub FormHolding(ByVal onhold As Boolean)
        ' Only controls whose Enabled state equals onhold are toggled, and only top-level controls
        ' are visited; child controls follow their container.
        For Each ctl As Control In Controls
            If ctl.Enabled = onhold Then
                Try
                    ctl.Enabled = Not onhold
                Catch ex As Exception
                End Try
            End If
        Next

        'if not on hold, check to set enabled of controls based on security
        If Not onhold Then
            ' After release, the save items are re-enabled or disabled according to Mode, since
            ' holding does not cover toolbar and menu items.
            SetFormMode()
        End If

    End Sub

    Private Sub SetFormMode()
        Dim currentMode As DATA_FORM_MODE = Mode
        ' Modes other than dfmGet and dfmEdit leave the save items as they were.
        Select Case currentMode
            Case DATA_FORM_MODE.dfmGet
                tsbSave.Enabled = False
                tsbSaveClose.Enabled = False
                tsmSave.Enabled = False
                tsmSaveClose.Enabled = False
            Case DATA_FORM_MODE.dfmEdit
                tsbSave.Enabled = True
                tsbSaveClose.Enabled = True
                tsmSave.Enabled = True
                tsmSaveClose.Enabled = True
        End Select
    End Sub

#End Region

    Private Sub qtxtYear_Leave(sender As Object, e As EventArgs) Handles qtxtYear.Leave
        DisplayStatus("")
        ' A lookup runs only when a year is entered and a month is chosen.
        If Trim(qtxtYear.Text) <> "" And qcboMonth.SelectedIndex >= 0 Then
            GetData()
        End If
    End Sub

    Private Sub qcboMonth_KeyUp(sender As Object, e As KeyEventArgs) Handles qcboMonth.KeyUp
        ' Every key released in the month box reruns the lookup, including keys that leave the
        ' selection unchanged.
        qcboMonth_SelectedIndexChanged(Nothing, New EventArgs)
    End Sub

    Private Sub qcboMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles qcboMonth.SelectedIndexChanged
        DisplayStatus("")

        ' Without a numeric year or a chosen month, the status is cleared and the buttons revert
        ' to plain Save captions. A save from this state would request status "O ".
        If IsNumeric(qtxtYear.Text) And qcboMonth.SelectedIndex >= 0 Then
            GetData()
        Else
            _OrigStatus = ""
            qlStatus.Text = ""
            tsbSave.Text = "Save"
            tsmSave.Text = "Save"
            tsbSaveClose.Text = "Save and Exit"
            tsmSaveClose.Text = "Save and Exit"
        End If

    End Sub

    Private Sub qcboStatus_SelectedIndexChanged(sender As Object, e As EventArgs)
        DisplayStatus("")
        ' This marks the form dirty for any status change.
        _IsDirty = True
    End Sub


#Region "PrintForm Functions"

    Private Sub PrintForm()
        QSSFormPrinter.PrintForm(Me, True, True)
    End Sub

#End Region


#Region "Class Data"

    Private _MyID As String
    Private _Header As String
    Private _IsDirty As Boolean
    Private m_Middle As Single = 0.0
    Private m_Delta As Single = 0.1
    Private _HatchColor As Color
    Private _CloseCaller As Object
    Private _CloseCancelled As Boolean
    Private _CallingNode As TreeNode
    Private _IsSaved As Boolean
    Private _SaveClose As Boolean
    Private _TypeDisp As String
    ''' <summary>
    ''' Holds the status code from the last lookup, or blank when there is none. PopXferRecord
    ''' derives the next status from it.
    ''' </summary>
    Private _OrigStatus As String
    Private _KeepMsg As Boolean

    ''' <summary>
    ''' Filled by PopXferRecord and sent by SaveData. The same instance is reused for every save.
    ''' </summary>
    Private _XferRecord As M_TRANS_CTL

    ''' <summary>
    ''' These default descriptions are used only when no link node is set. Their first four
    ''' characters select STRS or PERS.
    ''' </summary>
    Private _DEFAULTDESCSTRS As String = "STRS Reporting Period Control (CARTPCS)"
    Private _DEFAULTDESCPERS As String = "PERS Reporting Period Control (CARTPCP)"

    ''' <summary>
    ''' With a link node, its trimmed description is returned. Without one, the choice between the
    ''' defaults depends on _TypeDisp, so an unset _TypeDisp yields the STRS text.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            If _TypeDisp = "PERS" Then
                Description = _DEFAULTDESCPERS
            Else
                Description = _DEFAULTDESCSTRS
            End If
        Else
            Description = Trim(_MyLinkNode.Description)
        End If

    End Function

#End Region


#Region "Business and Socket Object Event Handlers"

    Private Sub _MTransCtl_DisplayStatusMessage(ByVal msg As String) Handles _MTransCtl.DisplayStatusMessage
        ' Status messages raised by MTransCtl are routed through DisplayStatus, so they are logged
        ' and respect _KeepMsg.
        DisplayStatus(msg)
    End Sub

#End Region


End Class
