' Maintains the open, closed and reopened status of reporting periods for one retirement system,
' STRS or PERS, in one year, shown as a grid with one row per period. GetData runs a search
' through MTransCtl, and TransCtlDataRcvd rebuilds the grid rows with InitializeGrid and then
' fills in the fetched records, keeping them in _OriginalDic under a key of four-digit year plus
' two-digit period. The user ticks the change-status box on rows. ValidateData turns each ticked
' row into a record carrying the next status and puts it in _ChangedDic, and SaveData sends those
' records one at a time through MTransCtl.Update, reads each result set by FinishedUpdating, and
' then reloads. The first four characters of Description() decide which system applies, and the
' Mode property, limited by the link node's security flag, decides whether saving and grid editing
' are enabled.
Option Explicit On 

Imports System.Text
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal

''' <summary>
''' Form for one retirement system's period-control grid. The same class serves STRS and PERS, and
''' the system is chosen at run time from the text of Description().
''' </summary>
Friend Class frmTransCtlAllSTRS

    Private WithEvents _RetMaster As New RetMaster
    ''' <summary>
    ''' Data access object for period-control records. DisplayStatusMessage is handled statically
    ''' below, while NotifyGetRecordsDone and NotifyRecordUpdated are attached with AddHandler just
    ''' before each call and detached inside their handlers.
    ''' </summary>
    Private WithEvents _MTransCtl As New MTransCtl
    ''' <summary>
    ''' Created in SetUpStatusStrips during Load; until then DisplayStatus and the IsDirty setter
    ''' skip any status-strip work.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Read only through the Mode property and SetFormMode; QNONE disables saving and grid editing,
    ''' and FOR_UPDATE enables both.
    ''' </summary>
    Private _Mode As TELTANOREnumerations.DATA_FORM_MODE
    ''' <summary>
    ''' Set only after InitializeComponent finishes, so that cell changes raised while the designer
    ''' builds the grid are ignored by qgDetails_CellValueChanged.
    ''' </summary>
    Private _IsInitialized As Boolean
    Private _MyID As String
    Private _Header As String
    ''' <summary>
    ''' Backing value for IsDirty; set by grid cell edits and cleared after each load and save.
    ''' </summary>
    Private _IsDirty As Boolean
    Private m_Middle As Single = 0

    Private m_Delta As Single = 0.1F
    Private _HatchColor As Color
    ''' <summary>
    ''' Records whatever object asked CloseForm to close the form; tsmClose passes the menu item,
    ''' and SaveData passes Nothing.
    ''' </summary>
    Private _CloseCaller As Object
    ''' <summary>
    ''' Set to True when the user declines the close prompt in DataForm_FormClosing, and reset to
    ''' False at the start of each closing attempt.
    ''' </summary>
    Private _CloseCancelled As Boolean
    Private _CallingNode As TreeNode
    Private _IsSaved As Boolean   'True if the data save was successful
    ''' <summary>
    ''' Set by the toolbar Save &amp; Close button for the length of one SaveData call; SaveData
    ''' also clears it before closing.
    ''' </summary>
    Private _SaveClose As Boolean 'Flag to say save & close the form
    ''' <summary>
    ''' Written by FinishedUpdating during each MTransCtl.Update call and read by SaveData right
    ''' after that call; reset to False before each record.
    ''' </summary>
    Private _SaveSucceeded As Boolean
    ''' <summary>
    ''' Message from the last FinishedUpdating callback; it is added to the failure list when a
    ''' record does not save.
    ''' </summary>
    Private _SaveFailedMessage As String
    Private _GettingData As Boolean  'Flag saying fetching records - do not set dirty
    ''' <summary>
    ''' Four-character system prefix ("STRS" or "PERS") taken from Description() in Load;
    ''' InitializeGrid and MonthName use it to choose the PERS layout or the STRS layout.
    ''' </summary>
    Private _TypeDisp As String
    Private _OrigStatus As String
    ''' <summary>
    ''' The record currently being saved, shared between SaveData and PopXferRecord, which fills in
    ''' its system and year fields.
    ''' </summary>
    Private _XferRecord As M_TRANS_CTL
    ''' <summary>
    ''' Records fetched by the last search, keyed by full year plus two-digit period, for example
    ''' "2023" &amp; "05" gives "202305"; ValidateData reads the current status from here.
    ''' </summary>
    Private _OriginalDic As Dictionary(Of String, M_TRANS_CTL)
    ''' <summary>
    ''' Records to send on the next save, built fresh by each ValidateData call with the same key
    ''' format as _OriginalDic.
    ''' </summary>
    Private _ChangedDic As Dictionary(Of String, M_TRANS_CTL)

    ''' <summary>
    ''' Navigation node that opened the form; its Description chooses STRS or PERS and its
    ''' SecurityFlag decides whether editing is allowed.
    ''' </summary>
    Private _MyLinkNode As LinkNode

    ''' <summary>
    ''' Fallback captions used by Description() when no link node is set; the first four characters
    ''' of each match the "STRS" and "PERS" checks made elsewhere.
    ''' </summary>
    Private _DEFAULTDESCSTRS As String = "STRS Reporting Period Control (New) (CARTPCS)"
    Private _DEFAULTDESCPERS As String = "PERS Reporting Period Control (New) (CARTPCP)"

    ''' <summary>
    ''' Must be assigned before the form loads, because Load sets Mode to FOR_UPDATE and the Mode
    ''' setter reads _MyLinkNode.SecurityFlag without a null check.
    ''' </summary>
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    ''' <summary>
    ''' _IsInitialized becomes True only here, after the designer code has run, so the
    ''' CellValueChanged events that InitializeComponent raises do not mark the form dirty.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _IsInitialized = True

    End Sub

    Private Sub frmTransCtlAll_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        '=================================================================================
        ' Set Window Menu (disable)
        '=================================================================================
        WindowMenu_Add(Me, "", True)

    End Sub

    ''' <summary>
    ''' Saves the layout, then asks for confirmation only when the form is editable and has unsaved
    ''' changes; declining cancels the close and sets _CloseCancelled.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Layout is saved only from a normal window state, so the stored size and location are
        ' never the bounds of a minimized or maximized window.
        If Me.WindowState = FormWindowState.Normal Then  'Save form dimensions & grid column widths
            SaveColumnWidthsLocSize(Me, qgDetails, _
                                    SettingsTRANSCTLALLFormColWidths, _
                                    SettingsTRANSCTLALLFormLocSize, Nothing, Nothing)
        End If

        ' Both flags start cleared on every attempt, so a close that was declined earlier does not
        ' block this one.
        _CloseCancelled = False
        e.Cancel = False

        ' A read-only form (QNONE) never prompts, even if cells were changed.
        If _MTransCtl IsNot Nothing AndAlso _Mode <> TELTANOREnumerations.DATA_FORM_MODE.QNONE AndAlso IsDirty() Then
            Me.BringToFront()
            Me.Focus()
            ' ConfirmClose returning False means the user chose to keep the form open.
            If Not ConfirmClose(Description(), "Confirm Closing ") Then
                e.Cancel = True
                _CloseCancelled = True
                Exit Sub
            End If
        End If

    End Sub

    ''' <summary>
    ''' The status strip must exist before anything calls DisplayStatus or IsDirty. Setting Mode
    ''' then enables or disables saving, and the data itself is loaded later, in Shown.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim iMonth As Integer

        SetUpStatusStrips()

        SetupMenuIcons()

        SetupToolbar()

        ' Restores the saved column widths and the saved form location and size from the same
        ' settings that FormClosing writes.
        SetupColumnsLocSize(Me, qgDetails,
                            SettingsTRANSCTLALLFormColWidths, SettingsTRANSCTLALLFormLocSize, Nothing, Nothing)

        MakeColumnsReadOnly()

        ' Starts the year box at the user's working year, expanded to four digits by getFullYear.
        qtxtYear.Text = getFullYear(TELTANORClass.UserYear)
        ' With no link node, _TypeDisp is still Nothing when Description() runs here, so the STRS
        ' default caption is returned and _TypeDisp becomes "STRS".
        _TypeDisp = Strings.Left(Description(), 4)

        iMonth = Now.Month
        If Now.Month > 6 Then
            iMonth = iMonth - 6
        Else
            iMonth = iMonth + 6
        End If

        ' Goes through the property setter, which may downgrade the mode to QNONE when the link
        ' node's security flag is not "W", and then applies the button states.
        Mode = TELTANOREnumerations.DATA_FORM_MODE.FOR_UPDATE

        '=================================================================================
        ' Set Window Menu
        '=================================================================================
        WindowMenu_Add(Me, Description(), False)

    End Sub

    ''' <summary>
    ''' Re-applies the caption, with the district string, on every paint; any error is ignored so
    ''' painting never fails because of the caption.
    ''' </summary>
    Private Sub frmTransCtlAll_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim DistName As String

        Try
            DistName = getDistrictString()
            CoreRoutines.SetupFormCaption(Me, Description(), DistName, "TELTANOR/OASIS")
        Catch exc As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Data is fetched only once the form is visible, so the status messages and DoEvents in
    ''' GetData show on a form that is already drawn.
    ''' </summary>
    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.Activate()

        GetData()
        If Me.qtxtYear.CanFocus Then
            qtxtYear.Focus()
            qtxtYear.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' The setter stores the value and then calls DisplayMode and SetFormMode, so every mode change
    ''' immediately updates the save buttons and grid editability.
    ''' </summary>
    Public Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
        Get

            '=====================================================================================
            ' This procedure gets the _Mode value
            '=====================================================================================
            Return _Mode
        End Get
        Set(ByVal Value As TELTANOREnumerations.DATA_FORM_MODE)

            '=====================================================================================
            ' This procedure sets the _Mode value & then refreshes the form
            '=====================================================================================
            If Value <> TELTANOREnumerations.DATA_FORM_MODE.QNONE Then
                ' Any mode other than QNONE is allowed only for a write security flag ("W"); for
                ' example, a node flagged "R" that asks for FOR_UPDATE gets QNONE, and the save
                ' buttons are disabled.
                If _MyLinkNode.SecurityFlag <> "W" Then Value = TELTANOREnumerations.DATA_FORM_MODE.QNONE
            End If


            _Mode = Value
            DisplayMode()

            SetFormMode()

        End Set
    End Property

    ''' <summary>
    ''' On a single right click the cell under the pointer is selected, so that a context action
    ''' works on the row that was clicked rather than on the previous selection.
    ''' </summary>
    Private Sub qgDetails_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles qgDetails.MouseDown
        Try

            Dim hti As DataGridView.HitTestInfo
            If e.Button = Windows.Forms.MouseButtons.Right AndAlso e.Clicks = 1 Then 'Get correct row selected
                Try
                    ' BeginInvoke defers the selection until the current mouse message has been
                    ' handled, so the grid's own mouse-down processing cannot override it.
                    qgDetails.BeginInvoke(New SetCorrectRow(AddressOf SetCorrectRow_qgDetails), New Object() {qgDetails.HitTest(e.X, e.Y)})
                Catch exc As Exception
                End Try

            End If
        Catch exc1 As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Delegate signature that BeginInvoke needs in order to queue SetCorrectRow_qgDetails with its
    ''' hit-test argument.
    ''' </summary>
    Delegate Sub SetCorrectRow(ByVal hti As DataGridView.HitTestInfo)
    Private Sub SetCorrectRow_qgDetails(ByVal hti As DataGridView.HitTestInfo)
        ' The existing selection is cleared only when the click lands on a cell; clicks elsewhere
        ' keep it.
        If hti.Type = DataGridViewHitTestType.Cell Then
            qgDetails.ClearSelection()
        End If
        Try
            ' A click outside any cell gives RowIndex or ColumnIndex of -1, which throws here and
            ' is ignored, so nothing is selected.
            qgDetails.Rows(hti.RowIndex).Cells(hti.ColumnIndex).Selected = True
        Catch exc As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Copies the selected row's period and year into the application-wide default STRS or PERS
    ''' month, then asks the main form to rebuild its defaults.
    ''' </summary>
    Private Sub tsmSetDefaultMonth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSetDefaultMonth.Click
        ' A wait cursor means a previous click is still running, so a repeated click is ignored.
        If Me.Cursor = Windows.Forms.Cursors.WaitCursor Then
            Exit Sub
        End If
        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor
            ' The first four characters of Description() choose which pair of globals to set;
            ' anything other than "STRS" is treated as PERS.
            If Strings.Left(Description(), 4) = "STRS" Then
                If qgDetails.ColumnCount > 0 Then
                    ' Column 2 holds text that begins with the two-digit period, such as "05 -
                    ' November", so Mid keeps "05"; column 0 supplies the year.
                    _DefaultSTRSMonth = Mid((qgDetails.Item(2, qgDetails.RowIndex).Value), 1, 2)
                    _DefaultSTRSYear = (qgDetails.Item(0, qgDetails.RowIndex).Value)
                    _mainForm.BuildPERSandSTRSDefaultMonths()
                End If
            ElseIf qgDetails.ColumnCount > 0 Then
                _DefaultPERSMonth = Mid((qgDetails.Item(2, qgDetails.RowIndex).Value), 1, 2)
                _DefaultPERSYear = (qgDetails.Item(0, qgDetails.RowIndex).Value)
                _mainForm.BuildPERSandSTRSDefaultMonths()
            End If
        Catch exc As Exception
        Finally
            Me.Cursor = Windows.Forms.Cursors.Default
        End Try

    End Sub

    Private Sub tsmClose_Click(ByVal sender As System.Object, _
                   ByVal e As System.EventArgs) _
               Handles tsmClose.Click
        CloseForm(sender)
    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' _SaveClose is raised only for this one SaveData call, so SaveData closes the form only when
    ''' every record saves, and the flag is cleared again afterwards.
    ''' </summary>
    Private Sub tsbSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click
        _SaveClose = True
        SaveData(Nothing)
        _SaveClose = False

    End Sub
    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSave.Click
        SaveData(Nothing)
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsmPrint_Click(ByVal sender As System.Object, _
                      ByVal e As System.EventArgs) _
                  Handles tsmPrint.Click
        PrintForm()
    End Sub

    Private Sub tsmSave_Click(ByVal sender As System.Object, _
                      ByVal e As System.EventArgs) _
                  Handles tsmSave.Click
        SaveData(Nothing)
    End Sub

    ''' <summary>
    ''' Unlike the toolbar button, this closes the form after SaveData whatever the save outcome;
    ''' FormClosing still prompts if changes remain unsaved.
    ''' </summary>
    Private Sub tsmSaveClose_Click(ByVal sender As System.Object, _
                      ByVal e As System.EventArgs) _
                  Handles tsmSaveClose.Click
        SaveData(Nothing)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Shared hover handler for the toolbar and menu items; when the user setting is on, pointing
    ''' at them activates this window, so a single click acts on it.
    ''' </summary>
    Private Sub tsbPrintForm_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintForm.MouseEnter, tsbSaveClose.MouseEnter, _
                                                                                                    tsbSave.MouseEnter, _
                                                                                                    tsbClose.MouseEnter, _
                                                                                                    tsmOptions.MouseEnter, _
                                                                                                    tsmFile.MouseEnter
        If SettingsActivateWindowOnMouseHover Then
            Me.Activate()
        End If

    End Sub

    ''' <summary>
    ''' Status-strip setup must happen before any DisplayStatus or IsDirty call that is meant to be
    ''' visible, because both do nothing while _SSManager is Nothing.
    ''' </summary>
    Private Sub SetUpStatusStrips()

        '====================================================================================================
        ' This routine sets up the Status Strips  by creating a TELTANOR StatusStripManager
        '====================================================================================================
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True,
                                     TELTANOREnumerations.TELTANORStatusStripMode.DataDisplay, TELTANOREnumerations.DATA_FORM_MODE.FOR_UPDATE)
        ' This panel doubles as the dirty marker: the IsDirty setter writes "*" or an empty string
        ' into it.
        _SSManager.DataAccessModePanel.Text = ""

    End Sub


    Private Sub PrintForm()

        TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub


    Private Sub SetupMenuIcons()
        '=================================================================================
        ' This procedure sets up the menu item icons
        '=================================================================================

        Me.Icon = GetTELTANORIcon("icoCONTACT24")

        tsmSave.ToolTipText = "Save"
        tsmSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap

        tsmSaveClose.ToolTipText = "Save and Close"
        tsmSaveClose.Image = GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap

        tsmPrint.ToolTipText = "Print this Form"
        tsmPrint.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsmClose.ToolTipText = "Close this Form"
        tsmClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap

        SetupMenuAndButton(tsmSearch, tsbSearch, "icoBINOCULR24", Nothing)


    End Sub

    Private Sub SetupToolbar()
        '=================================================================================
        ' This procedure sets up the toolbar
        '=================================================================================

        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap

        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        tsbSaveClose.Image = GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap

        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap


    End Sub
    ''' <summary>
    ''' Builds "Last, First" from the trimmed names, then appends a space and the trimmed middle
    ''' initial.
    ''' </summary>
    Private Function getDisplayedName(ByVal emp As Employee) As String
        Dim sb As New StringBuilder
        sb.Append(Trim(emp.LastName))
        sb.Append(",")
        sb.Append(Space(1))
        sb.Append(Trim(emp.FirstName))
        ' Trim returns a string rather than Nothing, so this branch runs for every employee and
        ' adds a trailing space even when the middle initial is blank.
        If (Trim(emp.MiddleInitial) IsNot Nothing) Then
            sb.Append(Space(1))
            sb.Append(Trim(emp.MiddleInitial))
        End If
        Return sb.ToString()
    End Function
    Private Sub qtxtYear_Enter(sender As Object, e As EventArgs) Handles qtxtYear.Enter
        qtxtYear.SelectAll()

    End Sub
    ''' <summary>
    ''' Checks that the grid still matches the year in the year box, then fills _ChangedDic with one
    ''' record per ticked row, carrying its next status. It returns False without touching
    ''' _ChangedDic when either check fails.
    ''' </summary>
    Public Function ValidateData() As Boolean
        Dim lcY As String

        ' Commits any cell still being edited, so that a checkbox ticked just before saving is
        ' included in the loop below.
        qgDetails.EndEdit()

        ' A non-numeric year stops the save at once and returns focus to the year box.
        If Not IsNumeric(qtxtYear.Text) Then
            DisplayStatus("You must enter a valid Year before saving.")
            Try
                qtxtYear.Focus()
                qtxtYear.SelectAll()
            Catch exc As Exception
            End Try
            Return False
        End If
        ' A short entry such as "23" is expanded by getFullYear before the year is compared with
        ' the grid.
        If qtxtYear.Text.Length < 4 Then
            qtxtYear.Text = getFullYear(qtxtYear.Text)
        End If

        lcY = qtxtYear.Text
        ' Rows hold the year they were built for; if the user typed a new year without searching
        ' again, this prevents saving one year's ticks under another year. The grid must have at
        ' least one row here.
        If qgDetails.Rows(0).Cells("colYear").Value.ToString <> lcY Then
            DisplayStatus("the periods in the grid are not in year " & lcY & ".  Please do a new search to get the correct periods")
            Return False
        End If

        ' A fresh dictionary on every validation, so ticks from an earlier attempt are never
        ' carried into this save.
        _ChangedDic = New Dictionary(Of String, M_TRANS_CTL)

        For Each griderow As DataGridViewRow In qgDetails.Rows
            ' Only rows whose change-status checkbox is ticked produce a record; unticked rows and
            ' rows never touched (Nothing) are skipped.
            If griderow.Cells("colChangeStatus").Value IsNot Nothing AndAlso CBool(griderow.Cells("colChangeStatus").Value) Then 'checked
                Dim xRec As New M_TRANS_CTL
                Dim origStatus As String = ""
                Dim newstatus As String = ""
                Dim lcM As String
                Dim lcMY As String

                If griderow.Cells("colMonthID").Value IsNot Nothing AndAlso Trim(griderow.Cells("colMonthID").Value.ToString).Length <> 0 Then
                    ' The first two characters of the period text are the period code, for example
                    ' "21 - July (Supp #1)" gives "21", and the key becomes "2023" & "21" =
                    ' "202321".
                    lcM = griderow.Cells("colMonthID").Value.ToString.Substring(0, 2)
                    lcMY = lcY & lcM

                    ' A record is taken from the last search when one exists for this key;
                    ' otherwise xRec stays the blank record created above and origStatus stays
                    ' empty.
                    If _OriginalDic IsNot Nothing AndAlso _OriginalDic.ContainsKey(lcMY) Then
                        xRec = _OriginalDic(lcMY)
                        origStatus = Trim(xRec.MtcStatus)
                    End If

                    ' Status cycle: Open or Reopened goes to Closed, Closed goes to Reopened, and
                    ' a period with no record or status "N" is opened. For example, "C" gives "R".
                    ' Any other stored status leaves newstatus empty.
                    If origStatus <> "" AndAlso origStatus <> "N" Then
                        Select Case origStatus
                            Case "O", "R"
                                newstatus = "C"
                            Case "C"
                                newstatus = "R"
                        End Select
                    Else
                        newstatus = "O"
                    End If

                    ' Removing before adding means a second row with the same period code replaces
                    ' the first entry instead of making Add throw on a duplicate key.
                    _ChangedDic.Remove(lcMY)

                    ' A record without an audit ID is treated as new: a fresh record is built with
                    ' only the period and the two-digit year, for example "2023" gives "23".
                    If xRec.MtcAuditId Is Nothing Then
                        xRec = New M_TRANS_CTL("")
                        xRec.MtcRepMonth = lcM
                        xRec.MtcRepYear = lcY.Substring(2, 2)
                    End If

                    xRec.MtcStatus = newstatus
                    ' PopXferRecord later sets the system code and overwrites MtcRepYear with the
                    ' year box text before each record is sent.
                    _ChangedDic.Add(lcMY, xRec)
                End If
            End If

        Next
        Return True
    End Function
    ''' <summary>
    ''' Validates, then sends each changed record through MTransCtl.Update one at a time, counts
    ''' successes and failures, reports them in a dialog, and then either closes the form (Save
    ''' &amp; Close with no failures) or reloads the grid. The data argument is not read.
    ''' </summary>
    Public Sub SaveData(ByVal data As Object)
        DisplayStatus("Validating ...")

        If ValidateData() Then
            ' Validation passing with nothing ticked ends here; the form stays unlocked and its
            ' dirty state is left as it is.
            If _ChangedDic Is Nothing OrElse _ChangedDic.Count = 0 Then
                DisplayStatus("No changes have been made")
                Exit Sub
            Else
                If _ChangedDic.Count = 1 Then
                    DisplayStatus("Saving 1 record ...")
                Else
                    DisplayStatus("Saving " & _ChangedDic.Count.ToString & " records ...")
                End If
            End If

            ' Locks the menu, toolbar and filter group while updates run, so another save or a
            ' search cannot start mid-loop; FormHolding(False) below unlocks them.
            FormHolding(True)

            Dim tz As String = ZeroPad(TELTANORClass.UserDiNo, 3)
            Dim successes As Integer = 0
            Dim failures As Integer = 0

            Dim thisMonthID As String = ""
            Dim listOfFailedMonths As String = ""

            Dim alert As String

            ' Each record is updated separately, and a failure does not stop the remaining records
            ' from being sent.
            For Each entry As KeyValuePair(Of String, M_TRANS_CTL) In _ChangedDic
                'Handle one change at a time.  The app caller is responsible for clearing
                'the buffer or otherwise ensuring there is only one change.  For multiple
                'updates the Batch program should be used.

                _SaveSucceeded = False
                _SaveFailedMessage = ""
                ' The same record object goes to PopXferRecord and Update, so fields set by
                ' PopXferRecord are the ones that get sent.
                _XferRecord = entry.Value

                'make sure _XferRecord is a good entry
                PopXferRecord()
                ' The period code is kept for the failure message, because MonthName turns it into
                ' a label such as "July (Supp #1)" for "21" under STRS.
                thisMonthID = _XferRecord.MtcRepMonth
                ' Removing before adding keeps exactly one subscription, so FinishedUpdating runs
                ' once per update even if an earlier handler was never detached.
                RemoveHandler _MTransCtl.NotifyRecordUpdated, AddressOf FinishedUpdating
                AddHandler _MTransCtl.NotifyRecordUpdated, AddressOf FinishedUpdating
                ' _SaveSucceeded is read right after this returns, so a record counts as saved
                ' only if NotifyRecordUpdated has been raised before Update returns; otherwise it
                ' keeps the reset value False.
                _MTransCtl.Update(_MySocketProxy, _XferRecord)

                If _SaveSucceeded Then
                    successes += 1
                Else
                    failures += 1
                    ' Each failure adds one line, for example "Month ID 21 July (Supp #1): "
                    ' followed by the server message.
                    listOfFailedMonths &= "Month ID " & thisMonthID & " " & MonthName(thisMonthID) & ": " & _SaveFailedMessage & vbCrLf
                    Continue For
                End If

            Next

            ' The dirty flag is cleared even when some records failed; the reload below rebuilds
            ' the grid from the server anyway.
            ResetDirtyFlag()
            ' _IsSaved is True when at least one record was written, even if others failed.
            _IsSaved = successes > 0

            FormHolding(False)
            alert = ""

            ' Only exactly one success uses the singular form; zero gives "Saved: 0 records".
            If successes = 1 Then
                alert &= "Saved " & CStr(successes) & " record"
            Else
                alert &= "Saved: " & CStr(successes) & " records"
            End If

            ' Any failure switches to the error dialog that lists each failed period; otherwise a
            ' plain confirmation is shown.
            If failures > 0 Then
                MessageBox.Show(alert & vbCrLf & vbCrLf & "Failed to save:" & vbCrLf & listOfFailedMonths,
                            "Save", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                            ContentAlignment.TopLeft, ImageLayout.Center)
            Else
                MessageBox.Show(alert, "Save", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1,
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing,
                            ContentAlignment.TopLeft, ImageLayout.Center)
            End If

            ' Closing happens only for Save & Close with every record saved; in every other case
            ' the grid is reloaded so it shows the server's current statuses with all ticks
            ' cleared.
            If failures = 0 AndAlso _SaveClose Then
                _SaveClose = False
                CloseForm(Nothing)

            Else
                Try
                    ' Reload errors are ignored, so the save itself is still treated as finished.
                    GetData()
                Catch exc As Exception
                End Try
            End If
        End If

    End Sub
    ''' <summary>
    ''' Completes _XferRecord with the fields that come from the form rather than the grid: the
    ''' system code and the year.
    ''' </summary>
    Private Sub PopXferRecord()
        '===========================================================================
        ' This procedure puts the data on the form into _XferRecord
        '===========================================================================

        Try
            With _XferRecord
                ' A description starting with "STRS" gives system code "01"; every other
                ' description gives "02".
                If Strings.Left(Description(), 4) = "STRS" Then
                    .MtcRetSystem = "01"
                Else
                    .MtcRetSystem = "02"
                End If

                ' The year box text replaces the two-digit year set in ValidateData, so a new
                ' record is sent with the year exactly as typed, for example "2023".
                .MtcRepYear = qtxtYear.Text

            End With

        Catch exc As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Callback for NotifyRecordUpdated. It detaches itself so it runs once per subscription, shows
    ''' the server message, and stores the outcome for SaveData to read.
    ''' </summary>
    Private Sub FinishedUpdating(ByVal success As Boolean, ByVal msg As String)
        '==================================================================================
        ' This procedure records the result of an update
        '==================================================================================
        RemoveHandler _MTransCtl.NotifyRecordUpdated, AddressOf FinishedUpdating
        DisplayStatus(msg)
        _SaveSucceeded = success
        _SaveFailedMessage = msg
    End Sub

    ''' <summary>
    ''' Stores the caller and closes through the normal path, so FormClosing still saves the layout
    ''' and may prompt about unsaved changes.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)

        '=================================================================================
        ' This procedure closes this form.
        '=================================================================================

        _CloseCaller = caller
        Me.Close()

    End Sub

    ''' <summary>
    ''' Goes through the IsDirty setter so the "*" marker in the status strip is cleared as well.
    ''' </summary>
    Public Sub ResetDirtyFlag()
        IsDirty = False
    End Sub
    ''' <summary>
    ''' Each step has its own Try, so a failure in logging never stops the message from reaching the
    ''' status strip, and neither step ever raises to the caller.
    ''' </summary>
    Protected Friend Sub DisplayStatus(ByVal message As String)

        '=================================================================================
        ' This procedure displays a message in the Form's Status Strip
        '=================================================================================
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch exc As Exception
        End Try

        ' Before Load has created the status strip manager, messages are only logged.
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch exc As Exception
        End Try

    End Sub
    Public Sub DisplayMode()
    End Sub

    Public Sub DisplayData()
    End Sub

    '==================================================================================
    ' Make the data dirty (True) or Not Dirty (False).
    ' This Property Setter shows or clears the dirty marker in the Status Strip.
    '==================================================================================
    Public Property IsDirty() As Boolean
        Get
            ' Read by FormClosing and tsmSearch_Click to decide whether to ask before discarding
            ' changes.
            Return _IsDirty
        End Get
        Set(ByVal value As Boolean)
            ' The value is stored before the marker is updated, so it is recorded even when no
            ' status strip exists yet.
            _IsDirty = value

            ' Both the manager and its panel are checked, so setting IsDirty during construction
            ' or before Load is harmless.
            If _SSManager IsNot Nothing Then
                If _SSManager.DataAccessModePanel IsNot Nothing Then
                    If value Then
                        _SSManager.DataAccessModePanel.Text = "*"
                    Else
                        _SSManager.DataAccessModePanel.Text = ""
                    End If

                End If
            End If

        End Set
    End Property

    ''' <summary>
    ''' Normalises the year, sets up a search for every period of the current system in that year,
    ''' runs it, then applies the row filters and marks the form clean. The grid itself is built by
    ''' TransCtlDataRcvd when the search reports completion.
    ''' </summary>
    Private Sub GetData()
        '==================================================================================
        ' This procedure gets the transaction control for the specified year.
        '==================================================================================
        Dim parms As MTransCtl.MTransCtlSearchMultipleParms

        ' A non-numeric year leaves without searching. A year of fewer than four characters is
        ' expanded by getFullYear and checked again, so the loop ends once the text has at least
        ' four characters.
        Do
            Try
                If Not IsNumeric(qtxtYear.Text) Then
                    DisplayStatus("Please enter the year")
                    If qtxtYear.CanFocus Then
                        qtxtYear.Focus()
                        qtxtYear.SelectAll()
                    End If
                    Exit Sub
                End If
            Catch exc As Exception
            End Try

            If qtxtYear.Text.Length >= 4 Then
                Exit Do
            End If
            qtxtYear.Text = getFullYear(qtxtYear.Text)
        Loop

        DisplayStatus("Retrieving data ...")

        ' Lets the "Retrieving data" message paint before the search call, which may take a while.
        Application.DoEvents()

        ' The current parameter set is copied, changed and written back below, so only the fields
        ' set here take part in the search.
        parms = _MTransCtl.SearchMultipleParms
        If Strings.Left(Description(), 4) = "STRS" Then
            parms.RetirementSystem = MTransCtl.eRetirementSystem.STRS
        Else
            parms.RetirementSystem = MTransCtl.eRetirementSystem.PERS
        End If

        ' Only the first four characters are used, so extra typed characters do not reach the
        ' search.
        parms.Year = Strings.Left(qtxtYear.Text, 4)

        'set other required fields blank
        parms.Month = ""
        parms.Status = ""
        parms.DateOpenStartValue = Nothing
        parms.DateOpenEndValue = Nothing
        parms.DateClosedStartValue = Nothing
        parms.DateClosedEndValue = Nothing
        parms.DateReopenedStartValue = Nothing
        parms.DateReopenedEndValue = Nothing

        ' Month, status and all the date ranges are cleared above, so the search returns every
        ' period of the chosen system and year.
        _MTransCtl.SearchMultipleParms = parms

        ClearFields()

        'add the event handler and call the Get
        AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
        ' While this is True, the cell writes made by TransCtlDataRcvd do not mark the form dirty.
        _GettingData = True

        ' TransCtlDataRcvd, attached just above, rebuilds and fills the grid when this search
        ' reports completion; it detaches itself, so each call gets exactly one handler run.
        _MTransCtl.GetMultipleRecords(_MySocketProxy)

        ' ShowRows applies the status checkboxes to whatever rows the grid holds once the call
        ' returns.
        ShowRows()
        DisplayStatus("Displaying data for " & parms.Year)
        _GettingData = False
        ' Any dirty state raised while the grid was refilled is cleared, so a fresh load never
        ' counts as an unsaved change.
        ResetDirtyFlag()

    End Sub
    Private Sub ClearFields()
        DisplayStatus("")

    End Sub
    ''' <summary>
    ''' Handler for NotifyGetRecordsDone. It rebuilds every period row for the year, then writes
    ''' each fetched record's status, dates and audit details into the row whose period code
    ''' matches, and stores the record in _OriginalDic.
    ''' </summary>
    Private Sub TransCtlDataRcvd()
        Dim reclist As M_TRANS_CTL()
        Dim movedCursor As Integer
        Dim SearchForRepYear As String
        Dim SearchForRYYYYMM As String = ""

        ' _OriginalDic is replaced before anything else, so a failed read leaves it empty rather
        ' than holding the previous year's records.
        _OriginalDic = New Dictionary(Of String, M_TRANS_CTL)
        _OrigStatus = ""

        'remove the event handler
        RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd

        ' The grid is rebuilt even when no records come back, so every period appears, and a
        ' period without a record shows a blank status that the "new" filter controls.
        InitializeGrid()

        Try
            ' If reading the results throws, control jumps to WindUp, which still clears the dirty
            ' flag and unlocks the form.
            reclist = _MTransCtl.Requested_MTransCtlMultipleData

        Catch exc As Exception
            GoTo WindUp
        End Try

        If reclist IsNot Nothing AndAlso reclist.Length <> 0 Then
            movedCursor = 0

            For Each ctlrec As M_TRANS_CTL In reclist
                ' Records with a blank year or blank period are skipped entirely: they are neither
                ' stored nor shown.
                If Trim(ctlrec.MtcRepYear) <> "" AndAlso Trim(ctlrec.MtcRepMonth) <> "" Then  'year must exist
                    SearchForRepYear = getFullYear(ctlrec.MtcRepYear)

                    ' The stored two-digit year is expanded with getFullYear so the key matches
                    ' ValidateData, which joins the four-digit year box text with the two-digit
                    ' period, for example "2023" & "05".
                    SearchForRYYYYMM = SearchForRepYear & ctlrec.MtcRepMonth
                    ' When two records share a key, the first one is kept for status lookups,
                    ' although both are still written to the grid below.
                    If Not _OriginalDic.ContainsKey(SearchForRYYYYMM) Then
                        _OriginalDic.Add(SearchForRYYYYMM, ctlrec)
                    End If

                    ' The period code must be the exact two characters that start the row text,
                    ' for example "05"; a single-digit value such as "5" finds no row and the
                    ' record is not shown.
                    Dim rowindex As Integer = GetGridRow(ctlrec.MtcRepMonth)

                    If rowindex <> -1 Then

                        Try
                            ' Each status letter is shown as a word, for example "C" becomes
                            ' "Closed"; ShowRows later reads the first letter back to filter the
                            ' row.
                            qgDetails.SetCellValue(qgDetails.Columns("colStatus").Index, rowindex, GetStatusString(ctlrec.MtcStatus))
                            qgDetails.SetCellValue(qgDetails.Columns("colDateOpened").Index, rowindex, FormatTELTANORDateString(ctlrec.MtcDateOpened, False))
                            qgDetails.SetCellValue(qgDetails.Columns("colDateClosed").Index, rowindex, FormatTELTANORDateString(ctlrec.MtcDateClosed, False))
                            qgDetails.SetCellValue(qgDetails.Columns("colDateReopened").Index, rowindex, FormatTELTANORDateString(ctlrec.MtcDateReopened, False))
                            qgDetails.SetCellValue(qgDetails.Columns("colAuditID").Index, rowindex, Trim(ctlrec.MtcAuditId))
                            qgDetails.SetCellValue(qgDetails.Columns("colAuditDate").Index, rowindex, FormatTELTANORDateString(ctlrec.MtcAuditDate, False))
                            ' The audit time is filled only when an audit date exists, so a record
                            ' that was never audited leaves the time cell empty.
                            If Not isZeroDate(ctlrec.MtcAuditDate) Then
                                Dim sTime As String = HPTimetoStrMulti(ctlrec.MtcAuditTime, "HH:mm:ss")
                                qgDetails.SetCellValue(qgDetails.Columns("colAuditTime").Index, rowindex, sTime)
                            End If

                            movedCursor = movedCursor + 1

                        Catch exc As Exception
                        End Try
                    End If

                End If
            Next

        End If
' Common exit for the normal path and for a failed read: the form is marked clean, the controls
' are unlocked, and the progress display is closed.
WindUp:
        ResetDirtyFlag()
        FormHolding(False)
        CloseProgress()

    End Sub

    ''' <summary>
    ''' True disables the menu, toolbar and filter group; False enables them again and restores
    ''' focus to the year box.
    ''' </summary>
    Private Sub FormHolding(ByVal onhold As Boolean)
        'disable menu & toolbar while the database is being updated
        If onhold Then

            mnuMain.Enabled = False
            ToolStrip1.Enabled = False
            GroupBox1.Enabled = False

        Else
            mnuMain.Enabled = True
            ToolStrip1.Enabled = True
            GroupBox1.Enabled = True
            ' Re-enabling the containers does not undo the per-item Enabled flags, so SetFormMode
            ' reapplies them, which keeps the save items disabled in QNONE mode.
            SetFormMode()


            ' Lets the re-enabled controls process pending messages before focus is given to the
            ' year box.
            Application.DoEvents()

            If qtxtYear.CanFocus Then
                qtxtYear.Focus()
                qtxtYear.SelectAll()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only QNONE and FOR_UPDATE change anything here; any other mode leaves the buttons and grid
    ''' as they were.
    ''' </summary>
    Private Sub SetFormMode()
        ' Enables or disables the save menu items and toolbar buttons
        ' and the grid based on the current Mode.

        Select Case _Mode

            Case TELTANOREnumerations.DATA_FORM_MODE.QNONE ' Nothing on form

                tsbSave.Enabled = False
                tsbSaveClose.Enabled = False
                tsmSave.Enabled = False
                tsmSaveClose.Enabled = False

                qgDetails.Editable = False

            Case TELTANOREnumerations.DATA_FORM_MODE.FOR_UPDATE ' Add or change
                tsbSave.Enabled = True
                tsbSaveClose.Enabled = True
                tsmSave.Enabled = True
                tsmSaveClose.Enabled = True

                qgDetails.Editable = True

        End Select

    End Sub


    ''' <summary>
    ''' Expands a short year as soon as the user leaves the box, for example "23" through
    ''' getFullYear, so the box normally holds four digits before a search or save.
    ''' </summary>
    Private Sub qtxtYear_Leave(sender As Object, e As EventArgs) Handles qtxtYear.Leave
        If qtxtYear.Text.Length < 4 Then
            qtxtYear.Text = getFullYear(qtxtYear.Text)
        End If

    End Sub
    ''' <summary>
    ''' The link node's trimmed description is used whenever a node is set; only without one does
    ''' _TypeDisp choose between the two default captions, with STRS as the fallback.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            If _TypeDisp = "PERS" Then
                Return _DEFAULTDESCPERS

            Else
                Return _DEFAULTDESCSTRS

            End If
        Else
            Return Trim(_MyLinkNode.Description)
        End If

    End Function

    ''' <summary>
    ''' Relays progress messages raised by the data access object to this form's status strip and
    ''' log.
    ''' </summary>
    Private Sub _MTransCtl_DisplayStatusMessage(msg As String) Handles _MTransCtl.DisplayStatusMessage
        DisplayStatus(msg)
    End Sub
    ''' <summary>
    ''' Clears the grid and adds one row per period of the current system, filling in only the year
    ''' and the period label. Status and date columns stay empty until TransCtlDataRcvd fills them.
    ''' </summary>
    Private Sub InitializeGrid()
        Dim iCounter As Integer = 0
        Dim j As Integer = 1
        Dim i As Integer
        Dim mo As String

        ' Every row is stamped with the year it was built for; ValidateData compares row 0 against
        ' the year box to detect a year that changed without a new search.
        Dim Yr As String = getFullYear(qtxtYear.Text)
        qgDetails.Rows.Clear()

        Try
            If _TypeDisp = "PERS" Then
                ' PERS uses 96 rows: twelve months, each followed by seven adjustment periods.
                qgDetails.AddRow(96)

                ' Rows are grouped by month: for month j the codes are j, j+12, j+24 up to j+84,
                ' so January fills rows 0 to 7 with 01, 13, 25, 37, 49, 61, 73, 85, and February
                ' starts at row 8 with 02.
                For j = 1 To 12
                    i = j
                    For iAdj As Integer = 1 To 8
                        mo = i.ToString.PadLeft(2, "0"c)
                        qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, iCounter, Yr)
                        qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, iCounter, mo & " - " & MonthName(mo))
                        i = i + 12
                        iCounter += 1
                    Next
                Next
            Else
                ' STRS uses 99 rows: twelve months of seven codes each (84 rows), followed by
                ' fifteen "Other" codes at rows 84 to 98.
                qgDetails.AddRow(99)

                ' Each month's group lists its regular code first and then six supplemental codes,
                ' for example the first month uses 01, 21, 41, 61, 81, 33, 34, matching the labels
                ' in MonthName.
                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 0, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 0, "01 - " & MonthName("01"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 1, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 1, "21 - " & MonthName("21"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 2, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 2, "41 - " & MonthName("41"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 3, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 3, "61 - " & MonthName("61"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 4, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 4, "81 - " & MonthName("81"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 5, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 5, "33 - " & MonthName("33"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 6, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 6, "34 - " & MonthName("34"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 7, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 7, "02 - " & MonthName("02"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 8, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 8, "22 - " & MonthName("22"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 9, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 9, "42 - " & MonthName("42"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 10, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 10, "62 - " & MonthName("62"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 11, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 11, "82 - " & MonthName("82"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 12, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 12, "35 - " & MonthName("35"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 13, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 13, "36 - " & MonthName("36"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 14, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 14, "03 - " & MonthName("03"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 15, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 15, "23 - " & MonthName("23"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 16, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 16, "43 - " & MonthName("43"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 17, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 17, "63 - " & MonthName("63"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 18, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 18, "83 - " & MonthName("83"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 19, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 19, "37 - " & MonthName("37"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 20, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 20, "38 - " & MonthName("38"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 21, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 21, "04 - " & MonthName("04"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 22, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 22, "24 - " & MonthName("24"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 23, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 23, "44 - " & MonthName("44"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 24, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 24, "64 - " & MonthName("64"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 25, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 25, "84 - " & MonthName("84"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 26, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 26, "39 - " & MonthName("39"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 27, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 27, "40 - " & MonthName("40"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 28, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 28, "05 - " & MonthName("05"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 29, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 29, "25 - " & MonthName("25"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 30, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 30, "45 - " & MonthName("45"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 31, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 31, "65 - " & MonthName("65"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 32, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 32, "85 - " & MonthName("85"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 33, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 33, "53 - " & MonthName("53"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 34, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 34, "54 - " & MonthName("54"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 35, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 35, "06 - " & MonthName("06"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 36, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 36, "26 - " & MonthName("26"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 37, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 37, "46 - " & MonthName("46"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 38, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 38, "66 - " & MonthName("66"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 39, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 39, "86 - " & MonthName("86"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 40, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 40, "55 - " & MonthName("55"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 41, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 41, "56 - " & MonthName("56"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 42, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 42, "07 - " & MonthName("07"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 43, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 43, "27 - " & MonthName("27"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 44, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 44, "47 - " & MonthName("47"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 45, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 45, "67 - " & MonthName("67"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 46, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 46, "87 - " & MonthName("87"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 47, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 47, "57 - " & MonthName("57"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 48, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 48, "58 - " & MonthName("58"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 49, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 49, "08 - " & MonthName("08"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 50, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 50, "28 - " & MonthName("28"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 51, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 51, "48 - " & MonthName("48"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 52, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 52, "68 - " & MonthName("68"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 53, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 53, "88 - " & MonthName("88"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 54, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 54, "59 - " & MonthName("59"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 55, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 55, "60 - " & MonthName("60"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 56, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 56, "09 - " & MonthName("09"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 57, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 57, "29 - " & MonthName("29"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 58, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 58, "49 - " & MonthName("49"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 59, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 59, "69 - " & MonthName("69"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 60, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 60, "89 - " & MonthName("89"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 61, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 61, "73 - " & MonthName("73"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 62, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 62, "74 - " & MonthName("74"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 63, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 63, "10 - " & MonthName("10"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 64, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 64, "30 - " & MonthName("30"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 65, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 65, "50 - " & MonthName("50"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 66, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 66, "70 - " & MonthName("70"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 67, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 67, "90 - " & MonthName("90"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 68, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 68, "75 - " & MonthName("75"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 69, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 69, "76 - " & MonthName("76"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 70, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 70, "11 - " & MonthName("11"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 71, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 71, "31 - " & MonthName("31"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 72, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 72, "51 - " & MonthName("51"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 73, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 73, "71 - " & MonthName("71"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 74, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 74, "91 - " & MonthName("91"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 75, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 75, "77 - " & MonthName("77"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 76, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 76, "78 - " & MonthName("78"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 77, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 77, "12 - " & MonthName("12"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 78, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 78, "32 - " & MonthName("32"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 79, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 79, "52 - " & MonthName("52"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 80, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 80, "72 - " & MonthName("72"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 81, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 81, "92 - " & MonthName("92"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 82, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 82, "79 - " & MonthName("79"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 83, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 83, "80 - " & MonthName("80"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 84, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 84, "13 - " & MonthName("13"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 85, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 85, "14 - " & MonthName("14"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 86, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 86, "15 - " & MonthName("15"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 87, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 87, "16 - " & MonthName("16"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 88, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 88, "17 - " & MonthName("17"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 89, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 89, "18 - " & MonthName("18"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 90, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 90, "19 - " & MonthName("19"))
                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 91, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 91, "20 - " & MonthName("20"))

                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 92, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 92, "93 - " & MonthName("93"))
                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 93, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 93, "94 - " & MonthName("94"))
                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 94, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 94, "95 - " & MonthName("95"))
                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 95, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 95, "96 - " & MonthName("96"))
                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 96, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 96, "97 - " & MonthName("97"))
                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 97, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 97, "98 - " & MonthName("98"))
                qgDetails.SetCellValue(qgDetails.Columns("colYear").Index, 98, Yr)
                qgDetails.SetCellValue(qgDetails.Columns("colMonthID").Index, 98, "99 - " & MonthName("99"))
            End If

        Catch exc As Exception
        End Try

        Try
            ' Applies the current status checkboxes to the newly built rows; with no statuses
            ' filled in yet, every row follows the "new" checkbox.
            qchkShowOpen_CheckedChanged(Nothing, New EventArgs)
        Catch exc1 As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Turns a two-digit period code into the label shown in the grid. PERS codes repeat every 12
    ''' (code = month + 12 × adjustment number). STRS codes follow a fixed table that starts at
    ''' July. A non-numeric or unlisted code returns an empty string.
    ''' </summary>
    Private Function MonthName(ByVal MonthID As String) As String
        Dim M As String = ""
        If IsNumeric(MonthID) Then
            Try
                ' For PERS, code 14 is 2 + 12, so it gives "February (Adj #1)", and code 96 is 12
                ' + 84, which gives "December (Adj #7)".
                If _TypeDisp = "PERS" Then
                    Select Case CInt(MonthID)
                        Case 1
                            M = "January"
                        Case 13
                            M = "January (Adj #1)"
                        Case 25
                            M = "January (Adj #2)"
                        Case 37
                            M = "January (Adj #3)"
                        Case 49
                            M = "January (Adj #4)"
                        Case 61
                            M = "January (Adj #5)"
                        Case 73
                            M = "January (Adj #6)"
                        Case 85
                            M = "January (Adj #7)"
                            ' ******************
                        Case 2
                            M = "February"
                        Case 14
                            M = "February (Adj #1)"
                        Case 26
                            M = "February (Adj #2)"
                        Case 38
                            M = "February (Adj #3)"
                        Case 50
                            M = "February (Adj #4)"
                        Case 62
                            M = "February (Adj #5)"
                        Case 74
                            M = "February (Adj #6)"
                        Case 86
                            M = "February (Adj #7)"
                            ' ******************
                        Case 3
                            M = "March"
                        Case 15
                            M = "March (Adj #1)"
                        Case 27
                            M = "March (Adj #2)"
                        Case 39
                            M = "March (Adj #3)"
                        Case 51
                            M = "March (Adj #4)"
                        Case 63
                            M = "March (Adj #5)"
                        Case 75
                            M = "March (Adj #6)"
                        Case 87
                            M = "March (Adj #7)"
                            ' ******************
                        Case 4
                            M = "April"
                        Case 16
                            M = "April (Adj #1)"
                        Case 28
                            M = "April (Adj #2)"
                        Case 40
                            M = "April (Adj #3)"
                        Case 52
                            M = "April (Adj #4)"
                        Case 64
                            M = "April (Adj #5)"
                        Case 76
                            M = "April (Adj #6)"
                        Case 88
                            M = "April (Adj #7)"
                            ' ******************
                        Case 5
                            M = "May"
                        Case 17
                            M = "May (Adj #1)"
                        Case 29
                            M = "May (Adj #2)"
                        Case 41
                            M = "May (Adj #3)"
                        Case 53
                            M = "May (Adj #4)"
                        Case 65
                            M = "May (Adj #5)"
                        Case 77
                            M = "May (Adj #6)"
                        Case 89
                            M = "May (Adj #7)"
                            ' ******************
                        Case 6
                            M = "June"
                        Case 18
                            M = "June (Adj #1)"
                        Case 30
                            M = "June (Adj #2)"
                        Case 42
                            M = "June (Adj #3)"
                        Case 54
                            M = "June (Adj #4)"
                        Case 66
                            M = "June (Adj #5)"
                        Case 78
                            M = "June (Adj #6)"
                        Case 90
                            M = "June (Adj #7)"
                            ' ******************
                        Case 7
                            M = "July"
                        Case 19
                            M = "July (Adj #1)"
                        Case 31
                            M = "July (Adj #2)"
                        Case 43
                            M = "July (Adj #3)"
                        Case 55
                            M = "July (Adj #4)"
                        Case 67
                            M = "July (Adj #5)"
                        Case 79
                            M = "July (Adj #6)"
                        Case 91
                            M = "July (Adj #7)"
                            ' ******************
                        Case 8
                            M = "August"
                        Case 20
                            M = "August (Adj #1)"
                        Case 32
                            M = "August (Adj #2)"
                        Case 44
                            M = "August (Adj #3)"
                        Case 56
                            M = "August (Adj #4)"
                        Case 68
                            M = "August (Adj #5)"
                        Case 80
                            M = "August (Adj #6)"
                        Case 92
                            M = "August (Adj #7)"
                            ' ******************
                        Case 9
                            M = "September"
                        Case 21
                            M = "September (Adj #1)"
                        Case 33
                            M = "September (Adj #2)"
                        Case 45
                            M = "September (Adj #3)"
                        Case 57
                            M = "September (Adj #4)"
                        Case 69
                            M = "September (Adj #5)"
                        Case 81
                            M = "September (Adj #6)"
                        Case 93
                            M = "September (Adj #7)"
                            ' ******************
                        Case 10
                            M = "October"
                        Case 22
                            M = "October (Adj #1)"
                        Case 34
                            M = "October (Adj #2)"
                        Case 46
                            M = "October (Adj #3)"
                        Case 58
                            M = "October (Adj #4)"
                        Case 70
                            M = "October (Adj #5)"
                        Case 82
                            M = "October (Adj #6)"
                        Case 94
                            M = "October (Adj #7)"
                            ' ********************************************
                        Case 11
                            M = "November"
                        Case 23
                            M = "November (Adj #1)"
                        Case 35
                            M = "November (Adj #2)"
                        Case 47
                            M = "November (Adj #3)"
                        Case 59
                            M = "November (Adj #4)"
                        Case 71
                            M = "November (Adj #5)"
                        Case 83
                            M = "November (Adj #6)"
                        Case 95
                            M = "November (Adj #7)"
                            ' ********************************************
                        Case 12
                            M = "December"
                        Case 24
                            M = "December (Adj #1)"
                        Case 36
                            M = "December (Adj #2)"
                        Case 48
                            M = "December (Adj #3)"
                        Case 60
                            M = "December (Adj #4)"
                        Case 72
                            M = "December (Adj #5)"
                        Case 84
                            M = "December (Adj #6)"
                        Case 96
                            M = "December (Adj #7)"

                    End Select
                Else
                    ' For STRS, codes 1 to 12 run from July to June, the supplemental codes are
                    ' listed per month (for example 21 is "July (Supp #1)" and 33 is "July (Supp
                    ' #5)"), and codes 13 to 20 and 93 to 99 are the fifteen "Other" periods.
                    Select Case CInt(MonthID)
                        Case 1
                            M = "July"
                        Case 21
                            M = "July (Supp #1)"
                        Case 41
                            M = "July (Supp #2)"
                        Case 61
                            M = "July (Supp #3)"
                        Case 81
                            M = "July (Supp #4)"
                        Case 33
                            M = "July (Supp #5)"
                        Case 34
                            M = "July (Supp #6)"
                            ' ******************
                        Case 2
                            M = "August"
                        Case 22
                            M = "August (Supp #1)"
                        Case 42
                            M = "August (Supp #2)"
                        Case 62
                            M = "August (Supp #3)"
                        Case 82
                            M = "August (Supp #4)"
                        Case 35
                            M = "August (Supp #5)"
                        Case 36
                            M = "August (Supp #6)"
                            ' ******************
                        Case 3
                            M = "September"
                        Case 23
                            M = "September (Supp #1)"
                        Case 43
                            M = "September (Supp #2)"
                        Case 63
                            M = "September (Supp #3)"
                        Case 83
                            M = "September (Supp #4)"
                        Case 37
                            M = "September (Supp #5)"
                        Case 38
                            M = "September (Supp #6)"
                            ' ******************
                        Case 4
                            M = "October"
                        Case 24
                            M = "October (Supp #1)"
                        Case 44
                            M = "October (Supp #2)"
                        Case 64
                            M = "October (Supp #3)"
                        Case 84
                            M = "October (Supp #4)"
                        Case 39
                            M = "October (Supp #5)"
                        Case 40
                            M = "October (Supp #6)"
                            ' ******************
                        Case 5
                            M = "November"
                        Case 25
                            M = "November (Supp #1)"
                        Case 45
                            M = "November (Supp #2)"
                        Case 65
                            M = "November (Supp #3)"
                        Case 85
                            M = "November (Supp #4)"
                        Case 53
                            M = "November (Supp #5)"
                        Case 54
                            M = "November (Supp #6)"
                            ' ********************************************
                        Case 6
                            M = "December"
                        Case 26
                            M = "December (Supp #1)"
                        Case 46
                            M = "December (Supp #2)"
                        Case 66
                            M = "December (Supp #3)"
                        Case 86
                            M = "December (Supp #4)"
                        Case 55
                            M = "December (Supp #5)"
                        Case 56
                            M = "December (Supp #6)"
                            ' ********************************************
                        Case 7
                            M = "January"
                        Case 27
                            M = "January (Supp #1)"
                        Case 47
                            M = "January (Supp #2)"
                        Case 67
                            M = "January (Supp #3)"
                        Case 87
                            M = "January (Supp #4)"
                        Case 57
                            M = "January (Supp #5)"
                        Case 58
                            M = "January (Supp #6)"
                            ' ********************************************
                        Case 8
                            M = "February"
                        Case 28
                            M = "February (Supp #1)"
                        Case 48
                            M = "February (Supp #2)"
                        Case 68
                            M = "February (Supp #3)"
                        Case 88
                            M = "February (Supp #4)"
                        Case 59
                            M = "February (Supp #5)"
                        Case 60
                            M = "February (Supp #6)"
                            ' ******************
                        Case 9
                            M = "March"
                        Case 29
                            M = "March (Supp #1)"
                        Case 49
                            M = "March (Supp #2)"
                        Case 69
                            M = "March (Supp #3)"
                        Case 89
                            M = "March (Supp #4)"
                        Case 73
                            M = "March (Supp #5)"
                        Case 74
                            M = "March (Supp #6)"
                            ' ******************
                        Case 10
                            M = "April"
                        Case 30
                            M = "April (Supp #1)"
                        Case 50
                            M = "April (Supp #2)"
                        Case 70
                            M = "April (Supp #3)"
                        Case 90
                            M = "April (Supp #4)"
                        Case 75
                            M = "April (Supp #5)"
                        Case 76
                            M = "April (Supp #6)"
                            ' ******************
                        Case 11
                            M = "May"
                        Case 31
                            M = "May (Supp #1)"
                        Case 51
                            M = "May (Supp #2)"
                        Case 71
                            M = "May (Supp #3)"
                        Case 91
                            M = "May (Supp #4)"
                        Case 77
                            M = "May (Supp #5)"
                        Case 78
                            M = "May (Supp #6)"
                            ' ******************
                        Case 12
                            M = "June"
                        Case 32
                            M = "June (Supp #1)"
                        Case 52
                            M = "June (Supp #2)"
                        Case 72
                            M = "June (Supp #3)"
                        Case 92
                            M = "June (Supp #4)"
                        Case 79
                            M = "June (Supp #5)"
                        Case 80
                            M = "June (Supp #6)"
                            ' ********************************************

                        Case 13
                            M = "Other (Supp #1)"
                        Case 14
                            M = "Other (Supp #2)"
                        Case 15
                            M = "Other (Supp #3)"
                        Case 16
                            M = "Other (Supp #4)"
                        Case 17
                            M = "Other (Supp #5)"
                        Case 18
                            M = "Other (Supp #6)"
                        Case 19
                            M = "Other (Supp #7)"
                        Case 20
                            M = "Other (Supp #8)"
                        Case 93
                            M = "Other (Supp #9)"
                        Case 94
                            M = "Other (Supp #10)"
                        Case 95
                            M = "Other (Supp #11)"
                        Case 96
                            M = "Other (Supp #12)"
                        Case 97
                            M = "Other (Supp #13)"
                        Case 98
                            M = "Other (Supp #14)"
                        Case 99
                            M = "Other (Supp #15)"
                    End Select
                End If
            Catch exc As Exception
            End Try


        End If
        ' Conversion errors are caught above, so an empty string is returned rather than an
        ' exception.
        Return M
    End Function


    ''' <summary>
    ''' Returns the index of the first grid row whose period text begins with the given two
    ''' characters, or -1 when no row matches or the scan throws.
    ''' </summary>
    Private Function GetGridRow(ByVal monthid As String) As Integer
        Dim irow As Integer = -1
        Try
            For Each r As DataGridViewRow In qgDetails.Rows
                ' Values shorter than two characters are skipped, so Substring(0, 2) cannot fail
                ' on a blank or single-character cell.
                If r.Cells("colMonthID").Value IsNot Nothing AndAlso Trim(r.Cells("colMonthID").Value.ToString).Length > 1 AndAlso r.Cells("colMonthID").Value.ToString.Trim.Substring(0, 2) = monthid Then
                    irow = r.Index
                    Exit For
                End If
            Next
        Catch exc As Exception
        End Try
        Return irow

    End Function
    Private Sub MakeColumnsReadOnly()
    End Sub

    ''' <summary>
    ''' Maps a status letter, case-insensitively and trimmed, to the word shown in the grid. Unknown
    ''' or blank statuses, and Nothing, give a single space, which ShowRows treats as a new period.
    ''' </summary>
    Private Function GetStatusString(ByVal Status As String) As String
        Dim ret As String = " "
        Try
            Select Case Trim(Status).ToUpper
                Case "O"
                    ret = "Open"
                Case "C"
                    ret = "Closed"
                Case "R"
                    ret = "Reopened"
                Case Else
                    ret = " "
            End Select
        Catch exc As Exception
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Re-runs the search for the year in the year box, first asking the user before discarding
    ''' unsaved grid changes on an editable form.
    ''' </summary>
    Private Sub tsmSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSearch.Click, _
                                                                                     tsbSearch.Click
        '=================================================================================
        ' This procedure initiates a Search
        '=================================================================================

        Try

            ' Commits any pending cell edit first, so a change the user is still typing counts
            ' toward IsDirty.
            qgDetails.EndEdit()

            ' A read-only form never prompts, because its changes could not be saved anyway.
            If Mode <> TELTANOREnumerations.DATA_FORM_MODE.QNONE Then
                'If user can do file maintenance, verify they want to discard their changes before displaying the search dialog.
                If IsDirty Then
                    Me.BringToFront()
                    Me.Focus()
                    If MessageBox.Show("This data has been changed." & vbCrLf & "Do you wish to discard the changes" & _
                                   " or cancel the search so you can save or edit your changes?", "Confirm Search Request", _
                                   MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, _
                                   "Discard the changes", "Yes", "No", "Cancel the search request", "Abort", "Retry", "Ignore", _
                                   0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center) = Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If
            End If
            ' Reloading replaces every row, so any unsaved ticks are dropped once the user has
            ' chosen to discard them.
            GetData()
            Exit Sub

        Catch exc As Exception
        End Try

    End Sub

    Private Sub qgDetails_CancelRowEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.QuestionEventArgs) Handles qgDetails.CancelRowEdit

        Dim response As DialogResult
        Try
            response = e.Response


        Catch exc As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Marks the form dirty when a grid cell changes through user edits, ignoring changes raised
    ''' during construction and during a data load.
    ''' </summary>
    Private Sub qgDetails_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles qgDetails.CellValueChanged
        Static cr As Integer

        ' Before the constructor finishes, changes are only counted in the static cr and cause no
        ' further action.
        If Not _IsInitialized Then
            cr += 1
            Exit Sub
        End If

        ' _GettingData is True only inside GetData, so values written by the load do not count as
        ' edits.
        If Not _GettingData Then
            IsDirty = True
        End If

    End Sub


    ''' <summary>
    ''' All four status checkboxes share this handler, so any change re-filters the rows at once
    ''' without fetching data again.
    ''' </summary>
    Private Sub qchkShowOpen_CheckedChanged(sender As Object, e As EventArgs) Handles qchkShowOpen.CheckedChanged, qchkShowClosed.CheckedChanged, qchkShowReopened.CheckedChanged, qchkNew.CheckedChanged
        ShowRows()
    End Sub
    ''' <summary>
    ''' Shows or hides each row according to the first letter of its status text and the matching
    ''' checkbox; rows with no status or an unknown one follow the "new" checkbox.
    ''' </summary>
    Private Sub ShowRows()
        Dim showOpen As Boolean = qchkShowOpen.Checked
        Dim showClosed As Boolean = qchkShowClosed.Checked
        Dim showReopened As Boolean = qchkShowReopened.Checked
        Dim showNew As Boolean = qchkNew.Checked

        Dim rstatus As String

        Try
            With qgDetails
                For Each row As DataGridViewRow In .Rows
                    ' A row whose status cell is Nothing has never been filled by a load and is
                    ' treated as a new period.
                    If row.Cells("colStatus").Value IsNot Nothing Then
                        ' Status words are reduced to their first letter, for example "Reopened"
                        ' gives "R", while the blank single-space status trims to "" and falls to
                        ' the "new" case.
                        rstatus = Trim(Mid(row.Cells("colStatus").Value.ToString, 1, 1))
                        Select Case rstatus
                            Case "O"
                                row.Visible = showOpen
                            Case "C"
                                row.Visible = showClosed
                            Case "R"
                                row.Visible = showReopened
                            Case Else
                                row.Visible = showNew
                        End Select
                    Else
                        row.Visible = showNew
                    End If
                Next

            End With

        Catch exc As Exception

        End Try

    End Sub

End Class
