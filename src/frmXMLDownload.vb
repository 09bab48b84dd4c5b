' Lets a user list server-side XML file records for a chosen type (live, test or pre-payroll),
' view them in a grid and open a download dialog for one row. Choosing an option swaps in that
' type's cached records and redraws the grid. Show Files sends the year or district to GetPERSXMLs
' and stores the result in both the current array and that type's cache. DisplayData rebuilds the
' grid from the current array: live and test get one row per month plus adjustment rows, and
' pre-payroll gets one row per distinct month value. Clicking a row with a filename, Ctrl+Enter or
' Save and Stay runs DownloadFile, which opens frmXMLDownloadFile for the current row.
Imports System.Text
Imports QSSSystem.QSSNetBase
Imports QSSSystem.ConstantsAndStructures
Partial Public Class frmXMLDownload

    Inherits Form

    ''' <summary>
    ''' Created in SetUpStatusStrips during Load; DisplayStatus and DisplayUsersec return quietly
    ''' while it is still Nothing.
    ''' </summary>
    Private _SSManager As QSSStatusStripManager
    Friend errorMsg As String

    ''' <summary>
    ''' Backing store for MyLinkNode; Description falls back to the default text while this is
    ''' Nothing.
    ''' </summary>
    Private _MyLinkNode As LinkNode

    ''' <summary>
    ''' Shared across all instances and set only through the shared PinkChanged handler, so every
    ''' open form sees the latest value.
    ''' </summary>
    Private Shared _PinkON As Boolean
    ''' <summary>
    ''' Runs once per type, so the handler is subscribed once however many forms are opened.
    ''' </summary>
    Shared Sub New()
        AddHandler RequiredFieldsHighlighter.PinkChanged, AddressOf HandlePinkModeChange
    End Sub
    Private Shared Sub HandlePinkModeChange(ByVal pinkOn As Boolean)
        _PinkON = pinkOn
    End Sub
    ''' <summary>
    ''' Taken from the status strip manager in SetUpStatusStrips, so it is Nothing until Load has
    ''' run.
    ''' </summary>
    Private tspProgress As ToolStripProgressBar
    Private _MyID As String
    Private _CallingNode As LinkNode

    ''' <summary>
    ''' Gets or sets the calling link node for the form.
    ''' </summary>
    ''' <value>The new link node for of the form.</value>
    ''' <returns>The link node for this window form.</returns>
    ''' <remarks>Can be used for passing arguments to the caller</remarks>
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property
    ''' <summary>
    ''' Each value is used as a column index into qgDetails through GetCellValue, SetCellValue and
    ''' Columns(), so the member order must match the grid's column order.
    ''' </summary>
    Private Enum col
        MM
        ReportingPeriod
        D
        S
        E
        F
        X
        Filename
        CreationDate
        Filtered
        Test
        XFilename
    End Enum
    ''' <summary>
    ''' Starts at zero and is shared by every instance of the form.
    ''' </summary>
    Private Shared _InstanceCount As Integer = 0
    ''' <summary>
    ''' The record set the grid is drawn from; it always refers to one of the three cached arrays
    ''' below or to a fresh GetPERSXMLs result, and every AddXML/Adjustment routine reads it.
    ''' </summary>
    Private _PersXmlRecords() As PERSXML
    ''' <summary>
    ''' Per-type caches; switching option buttons points _PersXmlRecords at one of these, so earlier
    ''' results come back without a new request.
    ''' </summary>
    Private _PersXmlLiveRecords() As PERSXML
    Private _PersXmlTestRecords() As PERSXML
    Private _PersXmlPrePayrollRecords() As PERSXML
    ''' <summary>
    ''' The search value used to fill each cache; DisplayData writes it back to the year box or
    ''' district list so the inputs match the rows on screen.
    ''' </summary>
    Private _PersXmlLiveRecordsYear As String
    Private _PersXmlTestRecordsYear As String
    Private _PersXmlPrePayrollRecordsDi As String
    ''' <summary>
    ''' Used as the window menu and caption text when no link node has been assigned.
    ''' </summary>
    Private _DEFAULTDESC As String = "PERS Download Test/Live my|CalPERS XML File (CARTXDP)"
#Region "All form routines"
    ''' <summary>
    ''' The Description method allows the calling windows to identify what is comming
    ''' </summary>
    ''' <returns>The Description element from the MyLinkNode.</returns>
    ''' <remarks></remarks>
    Private Function Description() As String
        ' A caller that never sets MyLinkNode still gets a usable caption and window menu entry.
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

    Private Sub frmXMLDownload_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
    End Sub

    Private Sub frmXMLDownload_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Called with an empty description and True, the counterpart of the call with False at the
        ' end of Load.
        WindowMenu_Add(Me, "", True)

    End Sub

    Private Sub frmXMLDownload_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Stops the timer first so its tick cannot reach a form that is being torn down.
        tmrCloseProgress.Enabled = False
        ' Only the normal window state is saved, so maximized or minimized bounds never overwrite
        ' the stored size.
        If Me.WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsXMLDownloadFormLocSize)
        End If
        ' Persists the user's column widths under the form's name so SetGridColumnWidths can
        ' restore them on the next open.
        SaveColumnWidths()
    End Sub
    Private Sub frmXMLDownload_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The status strip must exist before anything calls DisplayStatus, and GetSettings
        ' restores column widths on a grid whose headers are set just after.
        SetUpStatusStrips()
        SetupIcons()
        GetSettings()

        SetupGridColumnHeaders(qgDetails)
        ' The size tooltips are set only when __MPE is False.
        If Not __MPE Then

            colD.ToolTipText = "this column shows the file size in bytes of the PERD file (version L)."
            colS.ToolTipText = "this column shows the file size in bytes of the PERS file (version L)."
            colE.ToolTipText = "this column shows the file size in bytes of the PERE file (version L)."
            colF.ToolTipText = "this column shows the file size in bytes of the PERF file (version L)."
            colX.ToolTipText = "this column shows the file size in bytes of the PERX file (version L)."
        End If

        ' The dropdown is loaded with both flags False, then the commit handler is called directly
        ' so the district name label fills in without user action.
        Try 'Just in case the secondary DB isn't connected, don't crash QSSAdmin.
            LoadDistrictDropdown(qcbDistricts, False, False)
            qcbDistricts_SelectionChangeCommitted(Nothing, New System.EventArgs)
        Catch ex As Exception

        End Try
        ' Takes the last two digits of the current four-digit year as the default two-character
        ' year.
        qtbYr.Text = Now.Year.ToString.Substring(2, 2)
        ' The options stay disabled until Shown applies the user's permissions, so nothing can be
        ' picked before those checks run.
        optLive.Enabled = False
        optTest.Enabled = False
        optPrePayroll.Enabled = False
        qlYr.Visible = True
        qtbYr.Visible = True
        lblDistrict.Visible = False
        qlDiName.Visible = False
        qcbDistricts.Visible = False
        ' Show Files and Save and Stay stay off until an option is chosen and rows exist; the
        ' CheckedChanged handler and DisplayData turn them back on.
        tsmShowFiles.Enabled = False
        tsbShowFiles.Enabled = False
        tsmSaveAndStay.Enabled = False
        tsbSaveAndStay.Enabled = False

        'Log this form in the WindowMenu
        WindowMenu_Add(Me, Description, False)
    End Sub

    Private Sub frmXMLDownload_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' The caption is rebuilt on every paint so district changes show up; any failure is
        ' swallowed so painting never throws.
        Try
            CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "QSS/OASIS")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Saves only when resizing ends, not on every intermediate size, and only in the normal window
    ''' state.
    ''' </summary>
    Private Sub frm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        If Me.WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsXMLDownloadFormLocSize)
        End If
    End Sub

    Private Sub frm_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        ' Visible is required as well, so moves made while the form is positioned during setup do
        ' not overwrite the saved location.
        If Me.WindowState = FormWindowState.Normal AndAlso Me.Visible Then
            SaveFormLocSize(Me, SettingsXMLDownloadFormLocSize)
        End If
    End Sub
    Private Sub frmXMLDownload_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Permission checks run here rather than in Load, so the __Usersec_CAPDLXML values read
        ' below are those in effect once the form is on screen.
        Me.BringToFront()
        DisplayUsersec("CAPDLXML: " & EntryPoint.__Usersec_CAPDLXML.Buffer)

        ' Lets pending paint messages run so the form and status strip draw before focus and
        ' option states change.
        System.Windows.Forms.Application.DoEvents()

        optLive.Enabled = EntryPoint.__Usersec_CAPDLXML.CanSelectLive
        optTest.Enabled = EntryPoint.__Usersec_CAPDLXML.CanSelectTest
        optPrePayroll.Enabled = EntryPoint.__Usersec_CAPDLXML.CanAccessPrePayroll
        qcbDistricts.Enabled = EntryPoint.__Usersec_CAPDLXML.CanChangeDistrict
        ' Focus goes to the first option the user may select, in the order Live, Test,
        ' Pre-Payroll.
        If optLive.Enabled Then
            optLive.Focus()
        ElseIf optTest.Enabled Then
            optTest.Focus()
        ElseIf optPrePayroll.Enabled Then
            optPrePayroll.Focus()
        End If
        ' All three are cleared after focusing so no type starts selected and the user has to
        ' choose one before Show Files is enabled.
        optLive.Checked = False
        optTest.Checked = False
        optPrePayroll.Checked = False
    End Sub
    ''' <summary>
    ''' Logging and the status strip are guarded separately, so a failure in one still lets the
    ''' other run; all exceptions are discarded.
    ''' </summary>
    Private Sub DisplayStatus(ByVal msg As String)
        Try
            If STATUSLogging Then AppendToSTATUSLog(msg, Name)
        Catch ex As Exception

        End Try
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(msg)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Unlike DisplayStatus, this has no exception guard and no logging.
    ''' </summary>
    Private Sub DisplayUsersec(ByVal msg As String)
        If _SSManager Is Nothing Then Exit Sub
        _SSManager.setUsersecString(msg)
    End Sub
    Private Sub SetupIcons()
        Me.Icon = QSSSystem.QSSNetBase.QSSGlobal.GetQSSIcon("icoCONTACT24")
        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(tsmSaveAndStay, tsbSaveAndStay, "icoQSSPERDOWNLOADER24", Nothing)
        SetupMenuAndButton(tsmShowFiles, tsbShowFiles, "icoBINOCULR24", Nothing)
        SetupMenuAndButton(tsmPrintScreen, tsbPrintScreen, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(tsmGridOutput, tsbGridOutput, "icoGRIDOUTPUT24", Nothing)
    End Sub
    Private Sub SetUpStatusStrips()
        ' The manager is bound to this form, and its progress panel is kept in tspProgress for
        ' later use.
        _SSManager = New QSSSystem.QSSNetBase.QSSStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, False, True, True, True, True, QSSEnumerations.QSSStatusStripMode.ShowStatusBar, QSSEnumerations.DATA_FORM_MODE.None)

        Me.tspProgress = _SSManager.ProgressbarPanel
        ' The bar starts hidden and in marquee style, so Minimum, Maximum and Value do not drive
        ' what it shows.
        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With
    End Sub
    ''' <summary>
    ''' SetupFormLocSize is given False here; the same settings key is written by the resize, move
    ''' and closing handlers.
    ''' </summary>
    Private Sub GetSettings()
        'Size and Location
        SetupFormLocSize(Me, SettingsXMLDownloadFormLocSize, False)


        'Column widths
        SetGridColumnWidths()

    End Sub
    Private Sub SaveColumnWidths()
        ' The flags and the form-name key must match those in SetGridColumnWidths, or saved widths
        ' will not be found on load.
        SaveCustomSettings.SaveGridSettings(qgDetails, True, True, False, "frmXMLDownload")
    End Sub
    Private Sub SetGridColumnWidths()
        SaveCustomSettings.LoadGridSettings(qgDetails, True, True, False, "frmXMLDownload")
    End Sub

    ''' <summary>
    ''' Fixed widths offered from the grid context menu; they are not saved until the form closes
    ''' through SaveColumnWidths.
    ''' </summary>
    Private Sub SetDefaultColumnWidths()
        colMM.Width = 40
        colReportingPeriod.Width = 50
        colD.Width = 75
        colS.Width = 75
        colE.Width = 75
        colF.Width = 75
        colX.Width = 75
        colFilename.Width = 200
        colCreationDate.Width = 101
        colFiltered.Width = 55
        colTest.Width = 43
        colXFilename.Width = 75
    End Sub
    Private Sub tsmShowFiles_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmShowFiles.Click, tsbShowFiles.Click
        DisplayStatus("")
        ' A numeric year is passed through GetFixedLengthString with length 2 and a "0" pad
        ' character, and the result is written back so the box shows what will be sent.
        Dim year As String = qtbYr.Text.Trim
        If IsNumeric(year) Then
            year = CoreRoutines.GetFixedLengthString(year, 2, "0"c, False)
            qtbYr.Text = year
        End If
        ' The option check comes first, so with nothing chosen the user sees that message even
        ' when the year is also missing.
        If Not optLive.Checked AndAlso Not optTest.Checked AndAlso Not optPrePayroll.Checked Then
            DisplayStatus("Please select Live, Test, or Pre-Payroll")
            Exit Sub
        End If
        ' Pre-payroll searches by district, so only live and test need a numeric year.
        If Not optPrePayroll.Checked AndAlso Not IsNumeric(year) Then
            DisplayStatus("Please enter the year")
            Exit Sub
        End If
        GetFiles()
    End Sub

    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmClose.Click, tsbClose.Click
        Me.Close()
    End Sub

    Private Sub tsmGridOutput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmGridOutput.Click, tsbGridOutput.Click
        qgDetails.OutputGrid()
    End Sub

    Private Sub tsmPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrintScreen.Click, tsbPrintScreen.Click
        PrintForm(Me, True, True, "")
    End Sub
    ''' <summary>
    ''' Result starts empty, so the status line is cleared before DownloadFile runs and shows its
    ''' message only when it returns False.
    ''' </summary>
    Private Sub tsmSaveAndStay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSaveAndStay.Click, tsbSaveAndStay.Click
        Dim result As String = ""
        DisplayStatus(result)
        If DownloadFile(result) Then
            DisplayStatus("Download was successful")
        Else
            DisplayStatus(result)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Checks the grid state step by step and fills Result with the first problem found; True means
    ''' the download dialog was shown and closed, and the outcome inside the dialog is not passed
    ''' back here.
    ''' </summary>
    Private Function DownloadFile(ByRef Result As String) As Boolean
        If qgDetails.RowCount = 0 Then
            Result = "Nothing to select"
            Return False
        End If
        If qgDetails.CurrentRow Is Nothing Then
            Result = "No selection"
            Return False
        End If

        ' Rows without a Filename value, such as month rows with no matching "F" record, cannot be
        ' downloaded.
        If qgDetails.GetCellValue(col.Filename, qgDetails.CurrentRow.Index) Is Nothing Then
            Result = "No filename"
            Return False
        End If
        Dim filename As String = qgDetails.GetCellValue(col.Filename, qgDetails.CurrentRow.Index).ToString.Trim
        If filename = "" Then
            Result = "No filename"
            Return False
        End If
        If Not optLive.Checked AndAlso Not optTest.Checked AndAlso Not optPrePayroll.Checked Then
            Result = "Please select an option"
            Return False
        End If
        ' Maps the checked option to the one-letter type handed to frmXMLDownloadFile: "L" for
        ' live, "T" for test, "P" for pre-payroll; the earlier check means the blank default is
        ' never passed on.
        Dim typ As String = " "
        If optLive.Checked Then
            typ = "L"
        ElseIf optTest.Checked Then
            typ = "T"
        ElseIf optPrePayroll.Checked Then
            typ = "P"
        End If

        Dim XFilename As String = ""
        ' The X filename cell must exist but may be blank, since only a Nothing value is rejected.
        If qgDetails.GetCellValue(col.XFilename, qgDetails.CurrentRow.Index) Is Nothing Then
            Result = "the XFilename is missing"
            Return False
        End If
        XFilename = qgDetails.GetCellValue(col.XFilename, qgDetails.CurrentRow.Index).ToString.Trim

        ' The dialog is modal, so this method, and the status message after it, wait until the
        ' user closes it.
        Dim f As New frmXMLDownloadFile(filename, typ, XFilename)
        f.ShowDialog()
        Return True

    End Function

    ''' <summary>
    ''' Builds the search from the checked option, fetches through the shared socket proxy, caches
    ''' the result for that type and redraws the grid.
    ''' </summary>
    Private Sub GetFiles()
        DisplayStatus("Getting records ...")

        Dim s As New PERSXMLSearchParms
        With s
            Dim year As String = qtbYr.Text.Trim
            ' YrOrDi carries the two-character year for live and test but the district text for
            ' pre-payroll; the value is remembered so DisplayData can restore the matching input
            ' later.
            If optLive.Checked Then
                .FileType = "L"
                .YrOrDi = year
                _PersXmlLiveRecordsYear = .YrOrDi
            ElseIf optTest.Checked Then
                .FileType = "T"
                .YrOrDi = year
                _PersXmlTestRecordsYear = .YrOrDi
            ElseIf optPrePayroll.Checked Then
                .FileType = "P"
                .YrOrDi = qcbDistricts.Text
                _PersXmlPrePayrollRecordsDi = .YrOrDi
            End If
        End With

        ' The result replaces the current set whether or not any records came back; a Nothing
        ' result leaves the grid empty after DisplayData.
        _PersXmlRecords = GetPERSXMLs(EntryPoint._MySocketProxy, s)

        ' The same array goes into the cache for its type, so switching options away and back
        ' redisplays it without another request.
        Select Case s.FileType
            Case "L"
                _PersXmlLiveRecords = _PersXmlRecords
            Case "T"
                _PersXmlTestRecords = _PersXmlRecords
            Case "P"
                _PersXmlPrePayrollRecords = _PersXmlRecords
        End Select

        DisplayData()
        DisplayStatus("")
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from _PersXmlRecords for the checked option and enables Save and Stay only
    ''' when at least one row was added; with no option checked no case matches and the grid is left
    ''' empty.
    ''' </summary>
    Private Sub DisplayData()
        With Me.qgDetails
            Dim gridIndex As Integer = -1
            .Rows.Clear() 'Fixes the problem when the user jumps back after saving

            ' Select Case True runs the first branch whose option is checked; live and test share
            ' a layout and differ only in which remembered year is restored.
            Select Case True
                Case optLive.Checked, optTest.Checked
                    Try
                        .Columns(col.MM).HeaderText = "MM"
                        .Columns(col.D).HeaderText = "PERDyymm"
                        .Columns(col.S).HeaderText = "PERSyymm"
                        ' Column S is shown here because the pre-payroll branch hides it.
                        .Columns(col.S).Visible = True
                        .Columns(col.E).HeaderText = "PEREyymm"
                        .Columns(col.F).HeaderText = "PERFyymm"
                        .Columns(col.X).HeaderText = "PERXyymm"

                        ' Headers are set even when no records have been fetched yet, so the grid
                        ' shows the right layout before Show Files is used.
                        If _PersXmlRecords Is Nothing Then Exit Try

                        If optLive.Checked Then
                            If _PersXmlLiveRecordsYear <> "" Then
                                qtbYr.Text = _PersXmlLiveRecordsYear
                            End If
                        Else
                            If _PersXmlTestRecordsYear <> "" Then
                                qtbYr.Text = _PersXmlTestRecordsYear
                            End If

                        End If


                        ' gridIndex starts at -1 and rows are only appended, so each month row
                        ' lands at the next index and its adjustment rows follow it. Example:
                        ' month 01 goes to row 0; if two adjustments are found they fill rows 1
                        ' and 2 and gridIndex becomes 2, so month 02 goes to row 3.
                        For i As Integer = 1 To 12
                            Select Case i
                                Case 1
                                    gridIndex += 1
                                    AddXMLRecordToGrid("01", gridIndex)
                                    gridIndex += AddXMLAdjustmetnToGrid("01", gridIndex)
                                Case 2
                                    gridIndex += 1
                                    AddXMLRecordToGrid("02", gridIndex)
                                    gridIndex += AddXMLAdjustmetnToGrid("02", gridIndex)
                                Case 3
                                    gridIndex += 1
                                    AddXMLRecordToGrid("03", gridIndex)
                                    gridIndex += AddXMLAdjustmetnToGrid("03", gridIndex)
                                Case 4
                                    gridIndex += 1
                                    AddXMLRecordToGrid("04", gridIndex)
                                    gridIndex += AddXMLAdjustmetnToGrid("04", gridIndex)
                                Case 5
                                    gridIndex += 1
                                    AddXMLRecordToGrid("05", gridIndex)
                                    gridIndex += AddXMLAdjustmetnToGrid("05", gridIndex)
                                Case 6
                                    gridIndex += 1
                                    AddXMLRecordToGrid("06", gridIndex)
                                    gridIndex += AddXMLAdjustmetnToGrid("06", gridIndex)
                                Case 7
                                    gridIndex += 1
                                    AddXMLRecordToGrid("07", gridIndex)
                                    gridIndex += AddXMLAdjustmetnToGrid("07", gridIndex)
                                Case 8
                                    gridIndex += 1
                                    AddXMLRecordToGrid("08", gridIndex)
                                    gridIndex += AddXMLAdjustmetnToGrid("08", gridIndex)
                                Case 9
                                    gridIndex += 1
                                    AddXMLRecordToGrid("09", gridIndex)
                                    gridIndex += AddXMLAdjustmetnToGrid("09", gridIndex)
                                Case 10
                                    gridIndex += 1
                                    AddXMLRecordToGrid("10", gridIndex)
                                    gridIndex += AddXMLAdjustmetnToGrid("10", gridIndex)
                                Case 11
                                    gridIndex += 1
                                    AddXMLRecordToGrid("11", gridIndex)
                                    gridIndex += AddXMLAdjustmetnToGrid("11", gridIndex)
                                Case 12
                                    gridIndex += 1
                                    AddXMLRecordToGrid("12", gridIndex)
                                    gridIndex += AddXMLAdjustmetnToGrid("12", gridIndex)
                                Case Else
                            End Select

                        Next
                    Catch ex As Exception
                    End Try
                ' In pre-payroll mode the MM column holds each record's FileMonth as a code, and
                ' records sharing a code are merged into one row.
                Case optPrePayroll.Checked
                    Try
                        .Columns(col.MM).HeaderText = "Code"
                        .Columns(col.D).HeaderText = "PPERDdix"
                        .Columns(col.S).HeaderText = "PPERSdix"

                        ' Column S is hidden in pre-payroll mode, and the D, E, F and X headers
                        ' change to the pre-payroll names.
                        .Columns(col.S).Visible = False
                        .Columns(col.E).HeaderText = "PPEREdix"
                        .Columns(col.F).HeaderText = "PPERFdix"
                        .Columns(col.X).HeaderText = "PPERXdix"

                        If _PersXmlRecords Is Nothing Then Exit Try

                        ' The district list is changed back to the fetched district only when the
                        ' user is allowed to change districts.
                        If _PersXmlPrePayrollRecordsDi <> "" AndAlso EntryPoint.__Usersec_CAPDLXML.CanChangeDistrict Then
                            SelectItemByString(Me.qcbDistricts, _PersXmlPrePayrollRecordsDi, True, True, -1, -1)
                        End If

                        ' Records are taken in array order; the first record with a new FileMonth
                        ' creates the row and later ones fill other columns of it.
                        For Each rec As PERSXML In _PersXmlRecords
                            If Not rec Is Nothing AndAlso rec.FileID.Trim <> "" Then

                                'Get the row and instantiate it if needed
                                gridIndex = GetGridRowIndex(rec.FileMonth)

                                ' GetGridRowIndex matches the MM cell text exactly, so codes that
                                ' differ only in spacing or case get separate rows.
                                If gridIndex = -1 Then
                                    .AddRow()
                                    gridIndex = .Rows.Count - 1

                                    'This is only done once
                                    .SetCellValue(col.MM, gridIndex, rec.FileMonth)

                                End If
                                Select Case rec.FileID
                                    Case "D"
                                        ' Leading zeros are stripped for display, e.g. "000512"
                                        ' becomes "512"; an all-zero size becomes an empty cell.
                                        .SetCellValue(col.D, gridIndex, rec.FileSize.TrimStart("0"c))
                                    Case "S"
                                        .SetCellValue(col.S, gridIndex, rec.FileSize.TrimStart("0"c))
                                    Case "E"
                                        .SetCellValue(col.E, gridIndex, rec.FileSize.TrimStart("0"c))
                                    Case "F"
                                        .SetCellValue(col.F, gridIndex, rec.FileSize.TrimStart("0"c))
                                        ' FileInfo is read as fixed-width fields with 1-based Mid:
                                        ' filename in characters 1-70, creation date in 71-86,
                                        ' filtered flag at 90 and test flag at 91; characters
                                        ' 87-89 are not read.
                                        .SetCellValue(col.Filename, gridIndex, Trim(Mid(rec.FileInfo, 1, 70)))
                                        .SetCellValue(col.CreationDate, gridIndex, Trim(Mid(rec.FileInfo, 71, 16)))
                                        .SetCellValue(col.Filtered, gridIndex, Trim(Mid(rec.FileInfo, 90, 1)))
                                        .SetCellValue(col.Test, gridIndex, Trim$(Mid(rec.FileInfo, 91, 1)))
                                        ' Characters 92-93 and 94-95 are joined with a slash, e.g.
                                        ' "0612" becomes "06/12"; the cell is left untouched when
                                        ' the first pair is blank.
                                        If Trim$(Mid(rec.FileInfo, 92, 2)) <> "" Then
                                            .SetCellValue(col.ReportingPeriod, gridIndex, Trim$(Mid(rec.FileInfo, 92, 2)) & "/" & Trim$(Mid(rec.FileInfo, 94, 2)))
                                        End If
                                    Case "X"
                                        .SetCellValue(col.X, gridIndex, rec.FileSize.TrimStart("0"c))
                                        .SetCellValue(col.XFilename, gridIndex, rec.Filename.Trim())

                                End Select
                            End If
                        Next
                    Catch ex As Exception
                    End Try
            End Select
            ' Save and Stay follows the row count, so an empty result or an option with nothing
            ' cached disables downloading.
            If .Rows.Count = 0 Then
                tsmSaveAndStay.Enabled = False
                tsbSaveAndStay.Enabled = False
            Else
                tsmSaveAndStay.Enabled = True
                tsbSaveAndStay.Enabled = True

            End If

        End With
    End Sub
    ''' <summary>
    ''' Adds an XML record to the grid
    ''' </summary>
    ''' <param name="Month">One of the twelve months</param>
    ''' <param name="rowindex">The index of the row to add it to</param>
    ''' <remarks></remarks>
    Private Sub AddXMLRecordToGrid(
        ByVal Month As String,
        ByVal rowindex As Integer
    )
        ' Always appends one row labelled like "03-00" even when no record has that month, so live
        ' and test grids always get twelve month rows. The caller must pass the index the new row
        ' will take, because values are written by index.
        Try
            With Me.qgDetails
                .AddRow()
                .SetCellValue(col.MM, rowindex, Month & "-" & "00")

                For Each rec As PERSXML In _PersXmlRecords
                    If Not rec Is Nothing AndAlso rec.FileID.Trim <> "" Then
                        ' Only records whose FileMonth equals the two-digit month exactly are
                        ' placed on this row; adjustment codes go through AdjustmentRowAdded
                        ' instead.
                        If Month = rec.FileMonth Then
                            Select Case rec.FileID
                                Case "D"
                                    .SetCellValue(col.D, rowindex, rec.FileSize.TrimStart("0"c))
                                Case "S"
                                    .SetCellValue(col.S, rowindex, rec.FileSize.TrimStart("0"c))
                                Case "E"
                                    .SetCellValue(col.E, rowindex, rec.FileSize.TrimStart("0"c))
                                Case "F"
                                    .SetCellValue(col.F, rowindex, rec.FileSize.TrimStart("0"c))
                                    ' Same FileInfo layout as in the pre-payroll branch of
                                    ' DisplayData: filename 1-70, creation date 71-86, filtered
                                    ' 90, test 91, reporting period 92-95.
                                    .SetCellValue(col.Filename, rowindex, Trim(Mid(rec.FileInfo, 1, 70)))
                                    .SetCellValue(col.CreationDate, rowindex, Trim(Mid(rec.FileInfo, 71, 16)))
                                    .SetCellValue(col.Filtered, rowindex, Trim(Mid(rec.FileInfo, 90, 1)))
                                    .SetCellValue(col.Test, rowindex, Trim$(Mid(rec.FileInfo, 91, 1)))
                                    If Trim$(Mid(rec.FileInfo, 92, 2)) <> "" Then
                                        .SetCellValue(col.ReportingPeriod, rowindex, Trim$(Mid(rec.FileInfo, 92, 2)) & "/" & Trim$(Mid(rec.FileInfo, 94, 2)))
                                    End If
                                Case "X"
                                    .SetCellValue(col.X, rowindex, rec.FileSize.TrimStart("0"c))
                                    .SetCellValue(col.XFilename, rowindex, rec.Filename.Trim())
                            End Select
                        End If
                    End If
                Next
            End With
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Adds the applicable XML adjustments to the grid
    ''' </summary>
    ''' <param name="Month">The month of the record</param>
    ''' <param name="rowindex">The row where the data should start</param>
    ''' <returns>The number of rows added to the grid</returns>
    ''' <remarks></remarks>
    Private Function AddXMLAdjustmetnToGrid(
        ByVal Month As String,
        ByVal rowindex As Integer
        ) As Integer


        ' i counts the adjustment rows actually added and is the return value; each new row goes
        ' at rowindex + i + 1, directly after the month row or the previous adjustment row. An
        ' unknown month matches no case and returns 0.
        Dim i As Integer = 0
        Try
            Select Case Month
                Case "01"
                    ' Each adjustment code is the month number plus 12 times the adjustment
                    ' number: for month 03, adjustment 02 gives 3 + 24 = 27, and adjustment 07 of
                    ' month 12 gives 12 + 84 = 96.
                    If AdjustmentRowAdded("01", rowindex + i + 1, "01", "13") Then i += 1
                    If AdjustmentRowAdded("01", rowindex + i + 1, "02", "25") Then i += 1
                    If AdjustmentRowAdded("01", rowindex + i + 1, "03", "37") Then i += 1
                    If AdjustmentRowAdded("01", rowindex + i + 1, "04", "49") Then i += 1
                    If AdjustmentRowAdded("01", rowindex + i + 1, "05", "61") Then i += 1
                    If AdjustmentRowAdded("01", rowindex + i + 1, "06", "73") Then i += 1
                    If AdjustmentRowAdded("01", rowindex + i + 1, "07", "85") Then i += 1
                Case "02"
                    If AdjustmentRowAdded("02", rowindex + i + 1, "01", "14") Then i += 1
                    If AdjustmentRowAdded("02", rowindex + i + 1, "02", "26") Then i += 1
                    If AdjustmentRowAdded("02", rowindex + i + 1, "03", "38") Then i += 1
                    If AdjustmentRowAdded("02", rowindex + i + 1, "04", "50") Then i += 1
                    If AdjustmentRowAdded("02", rowindex + i + 1, "05", "62") Then i += 1
                    If AdjustmentRowAdded("02", rowindex + i + 1, "06", "74") Then i += 1
                    If AdjustmentRowAdded("02", rowindex + i + 1, "07", "86") Then i += 1
                Case "03"
                    If AdjustmentRowAdded("03", rowindex + i + 1, "01", "15") Then i += 1
                    If AdjustmentRowAdded("03", rowindex + i + 1, "02", "27") Then i += 1
                    If AdjustmentRowAdded("03", rowindex + i + 1, "03", "39") Then i += 1
                    If AdjustmentRowAdded("03", rowindex + i + 1, "04", "51") Then i += 1
                    If AdjustmentRowAdded("03", rowindex + i + 1, "05", "63") Then i += 1
                    If AdjustmentRowAdded("03", rowindex + i + 1, "06", "75") Then i += 1
                    If AdjustmentRowAdded("03", rowindex + i + 1, "07", "87") Then i += 1
                Case "04"
                    If AdjustmentRowAdded("04", rowindex + i + 1, "01", "16") Then i += 1
                    If AdjustmentRowAdded("04", rowindex + i + 1, "02", "28") Then i += 1
                    If AdjustmentRowAdded("04", rowindex + i + 1, "03", "40") Then i += 1
                    If AdjustmentRowAdded("04", rowindex + i + 1, "04", "52") Then i += 1
                    If AdjustmentRowAdded("04", rowindex + i + 1, "05", "64") Then i += 1
                    If AdjustmentRowAdded("04", rowindex + i + 1, "06", "76") Then i += 1
                    If AdjustmentRowAdded("04", rowindex + i + 1, "07", "88") Then i += 1
                Case "05"
                    If AdjustmentRowAdded("05", rowindex + i + 1, "01", "17") Then i += 1
                    If AdjustmentRowAdded("05", rowindex + i + 1, "02", "29") Then i += 1
                    If AdjustmentRowAdded("05", rowindex + i + 1, "03", "41") Then i += 1
                    If AdjustmentRowAdded("05", rowindex + i + 1, "04", "53") Then i += 1
                    If AdjustmentRowAdded("05", rowindex + i + 1, "05", "65") Then i += 1
                    If AdjustmentRowAdded("05", rowindex + i + 1, "06", "77") Then i += 1
                    If AdjustmentRowAdded("05", rowindex + i + 1, "07", "89") Then i += 1
                Case "06"
                    If AdjustmentRowAdded("06", rowindex + i + 1, "01", "18") Then i += 1
                    If AdjustmentRowAdded("06", rowindex + i + 1, "02", "30") Then i += 1
                    If AdjustmentRowAdded("06", rowindex + i + 1, "03", "42") Then i += 1
                    If AdjustmentRowAdded("06", rowindex + i + 1, "04", "54") Then i += 1
                    If AdjustmentRowAdded("06", rowindex + i + 1, "05", "66") Then i += 1
                    If AdjustmentRowAdded("06", rowindex + i + 1, "06", "78") Then i += 1
                    If AdjustmentRowAdded("06", rowindex + i + 1, "07", "90") Then i += 1
                Case "07"
                    If AdjustmentRowAdded("07", rowindex + i + 1, "01", "19") Then i += 1
                    If AdjustmentRowAdded("07", rowindex + i + 1, "02", "31") Then i += 1
                    If AdjustmentRowAdded("07", rowindex + i + 1, "03", "43") Then i += 1
                    If AdjustmentRowAdded("07", rowindex + i + 1, "04", "55") Then i += 1
                    If AdjustmentRowAdded("07", rowindex + i + 1, "05", "67") Then i += 1
                    If AdjustmentRowAdded("07", rowindex + i + 1, "06", "79") Then i += 1
                    If AdjustmentRowAdded("07", rowindex + i + 1, "07", "91") Then i += 1
                Case "08"
                    If AdjustmentRowAdded("08", rowindex + i + 1, "01", "20") Then i += 1
                    If AdjustmentRowAdded("08", rowindex + i + 1, "02", "32") Then i += 1
                    If AdjustmentRowAdded("08", rowindex + i + 1, "03", "44") Then i += 1
                    If AdjustmentRowAdded("08", rowindex + i + 1, "04", "56") Then i += 1
                    If AdjustmentRowAdded("08", rowindex + i + 1, "05", "68") Then i += 1
                    If AdjustmentRowAdded("08", rowindex + i + 1, "06", "80") Then i += 1
                    If AdjustmentRowAdded("08", rowindex + i + 1, "07", "92") Then i += 1
                Case "09"
                    If AdjustmentRowAdded("09", rowindex + i + 1, "01", "21") Then i += 1
                    If AdjustmentRowAdded("09", rowindex + i + 1, "02", "33") Then i += 1
                    If AdjustmentRowAdded("09", rowindex + i + 1, "03", "45") Then i += 1
                    If AdjustmentRowAdded("09", rowindex + i + 1, "04", "57") Then i += 1
                    If AdjustmentRowAdded("09", rowindex + i + 1, "05", "69") Then i += 1
                    If AdjustmentRowAdded("09", rowindex + i + 1, "06", "81") Then i += 1
                    If AdjustmentRowAdded("09", rowindex + i + 1, "07", "93") Then i += 1
                Case "10"
                    If AdjustmentRowAdded("10", rowindex + i + 1, "01", "22") Then i += 1
                    If AdjustmentRowAdded("10", rowindex + i + 1, "02", "34") Then i += 1
                    If AdjustmentRowAdded("10", rowindex + i + 1, "03", "46") Then i += 1
                    If AdjustmentRowAdded("10", rowindex + i + 1, "04", "58") Then i += 1
                    If AdjustmentRowAdded("10", rowindex + i + 1, "05", "70") Then i += 1
                    If AdjustmentRowAdded("10", rowindex + i + 1, "06", "82") Then i += 1
                    If AdjustmentRowAdded("10", rowindex + i + 1, "07", "94") Then i += 1
                Case "11"
                    If AdjustmentRowAdded("11", rowindex + i + 1, "01", "23") Then i += 1
                    If AdjustmentRowAdded("11", rowindex + i + 1, "02", "35") Then i += 1
                    If AdjustmentRowAdded("11", rowindex + i + 1, "03", "47") Then i += 1
                    If AdjustmentRowAdded("11", rowindex + i + 1, "04", "59") Then i += 1
                    If AdjustmentRowAdded("11", rowindex + i + 1, "05", "71") Then i += 1
                    If AdjustmentRowAdded("11", rowindex + i + 1, "06", "83") Then i += 1
                    If AdjustmentRowAdded("11", rowindex + i + 1, "07", "95") Then i += 1
                Case "12"
                    If AdjustmentRowAdded("12", rowindex + i + 1, "01", "24") Then i += 1
                    If AdjustmentRowAdded("12", rowindex + i + 1, "02", "36") Then i += 1
                    If AdjustmentRowAdded("12", rowindex + i + 1, "03", "48") Then i += 1
                    If AdjustmentRowAdded("12", rowindex + i + 1, "04", "60") Then i += 1
                    If AdjustmentRowAdded("12", rowindex + i + 1, "05", "72") Then i += 1
                    If AdjustmentRowAdded("12", rowindex + i + 1, "06", "84") Then i += 1
                    If AdjustmentRowAdded("12", rowindex + i + 1, "07", "96") Then i += 1
                Case Else
            End Select
        Catch ex As Exception
        End Try
        Return i
    End Function
    ''' <summary>
    ''' Scans every record for those whose FileMonth equals AdjustmentCode. The row is appended only
    ''' on the first match, so codes with no records add no row, and several records with the same
    ''' code fill columns of the one row. Returns whether a row was added.
    ''' </summary>
    Private Function AdjustmentRowAdded(
        ByVal Month As String,
        ByVal rowindex As Integer,
        ByVal Adjustment As String,
        ByVal AdjustmentCode As String) As Boolean

        Dim retData As Boolean = False
        Try

            With qgDetails
                For Each rec As PERSXML In _PersXmlRecords
                    If Not rec Is Nothing AndAlso rec.FileID.Trim <> "" Then
                        If AdjustmentCode = rec.FileMonth Then
                            ' retData doubles as the guard that keeps a second matching record
                            ' from appending another row.
                            If Not retData Then
                                .AddRow()
                                ' The label joins month, adjustment number and code, e.g. month
                                ' "03", adjustment "02" and code "27" give "03-02(27)".
                                .SetCellValue(col.MM, rowindex, Month & "-" & Adjustment & "(" & AdjustmentCode & ")")
                                retData = True
                            End If

                            Select Case rec.FileID
                                Case "D"
                                    .SetCellValue(col.D, rowindex, rec.FileSize.TrimStart("0"c))
                                Case "S"
                                    .SetCellValue(col.S, rowindex, rec.FileSize.TrimStart("0"c))
                                Case "E"
                                    .SetCellValue(col.E, rowindex, rec.FileSize.TrimStart("0"c))
                                Case "F"
                                    .SetCellValue(col.F, rowindex, rec.FileSize.TrimStart("0"c))
                                    .SetCellValue(col.Filename, rowindex, Trim(Mid(rec.FileInfo, 1, 70)))
                                    .SetCellValue(col.CreationDate, rowindex, Trim(Mid(rec.FileInfo, 71, 16)))
                                    .SetCellValue(col.Filtered, rowindex, Trim(Mid(rec.FileInfo, 90, 1)))
                                    ' Same FileInfo field positions as the month rows, so one
                                    ' layout change has to be made in all three places that read
                                    ' it.
                                    .SetCellValue(col.Test, rowindex, Trim(Mid(rec.FileInfo, 91, 1)))
                                    If Trim(Mid(rec.FileInfo, 92, 2)) <> "" Then
                                        .SetCellValue(col.ReportingPeriod, rowindex, Trim(Mid(rec.FileInfo, 92, 2)) & "/" & Trim(Mid(rec.FileInfo, 94, 2)))
                                    End If
                                Case "X"
                                    .SetCellValue(col.X, rowindex, rec.FileSize.TrimStart("0"c))
                                    .SetCellValue(col.XFilename, rowindex, rec.Filename.Trim())
                            End Select
                        End If
                    End If

                Next
            End With
        Catch ex As Exception

        End Try
        Return retData

    End Function


    ''' <summary>
    ''' Releasing the mouse on any data row that has a filename starts a download through the same
    ''' handler as the menu item; e.RowIndex is negative for header clicks.
    ''' </summary>
    Private Sub qgDetails_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles qgDetails.CellMouseUp
        If e.RowIndex < 0 Then Exit Sub

        With qgDetails
            If .CurrentRow Is Nothing Then Exit Sub
            If .GetCellValue(col.Filename, .CurrentRow.Index) Is Nothing Then Exit Sub
            If .GetCellValue(col.Filename, .CurrentRow.Index).ToString.Trim = "" Then Exit Sub
        End With
        tsmSaveAndStay.PerformClick()
    End Sub

    ''' <summary>
    ''' The filename checks run on every key release, and only Ctrl+Enter on a row with a filename
    ''' triggers a download.
    ''' </summary>
    Private Sub qgDetails_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qgDetails.KeyUp
        With qgDetails
            If .CurrentRow Is Nothing Then Exit Sub
            If .GetCellValue(col.Filename, .CurrentRow.Index) Is Nothing Then Exit Sub
            If .GetCellValue(col.Filename, .CurrentRow.Index).ToString.Trim = "" Then Exit Sub
        End With
        If e.Control AndAlso e.KeyCode = Keys.Enter Then
            tsmSaveAndStay.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Shows a hand cursor only over rows that have a filename, the same rows a click would
    ''' download; positions outside any row reset it to the default.
    ''' </summary>
    Private Sub qgDetails_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles qgDetails.MouseMove
        Try
            Dim htr As DataGridView.HitTestInfo = qgDetails.HitTest(e.X, e.Y)
            If htr.RowIndex >= 0 Then
                If qgDetails.GetCellValue(col.Filename, htr.RowIndex) IsNot Nothing AndAlso qgDetails.GetCellValue(col.Filename, htr.RowIndex).ToString.Trim <> "" Then
                    qgDetails.Cursor = Cursors.Hand
                Else
                    qgDetails.Cursor = Cursors.Default
                End If
            Else
                qgDetails.Cursor = Cursors.Default
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tsmShowHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmShowHelp.Click

        ' The MessageBox.Show call below takes extra arguments for button captions, width, image
        ' and alignment beyond the standard WinForms overloads.
        Dim sbHelp As New StringBuilder(200)
        sbHelp.AppendLine("Required fields are 'Year' and either the 'Live' or 'Test' option.")
        sbHelp.AppendLine("When the required fields are filled in, you can get a list of available files with F3 or by clicking:")
        sbHelp.AppendLine("'Show Files' under the Options menu,")
        sbHelp.AppendLine("the binoculars on the toolbar, or")
        sbHelp.AppendLine("the 'Show Files' button on the form.")
        sbHelp.AppendLine("")
        sbHelp.AppendLine("Any file displayed in the grid that has a filename can be selected for download.")
        sbHelp.AppendLine("")
        sbHelp.AppendLine("Download can begin by")
        sbHelp.AppendLine("pressing 'F9', or by ")
        sbHelp.AppendLine("clicking the desired row, or by ")
        sbHelp.AppendLine("pressing Ctrl+Enter when the grid has the focus and the desired row is highlighted.")
        sbHelp.AppendLine("")
        sbHelp.AppendLine("A separate form will be displayed where you can choose a folder and filename for the download.")
        sbHelp.AppendLine("The filename will be preset to the filename displayed in the grid, but you can change it if you want.")
        sbHelp.AppendLine("")
        sbHelp.AppendLine("A list of folders you choose will be saved with the most recent one at the head of the list.")

        MessageBox.Show(sbHelp.ToString, "How to download a file",
            MessageBoxButtons.OK,
            MessageBoxIcon.Information,
            MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 700, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
    End Sub

    ''' <summary>
    ''' Finds the space needed in the grid to add the record
    ''' </summary>
    ''' <param name="MM">The month of the record</param>
    ''' <returns>The index where it should be written to.</returns>
    ''' <remarks></remarks>
    Private Function GetGridRowIndex(
        ByVal MM As String
    ) As Integer
        ' Linear search of the MM column, comparing the cell text exactly; -1 means no row has
        ' that code yet and the caller appends one.
        Try
            With qgDetails
                For Each row As DataGridViewRow In .Rows
                    If Not row.Cells(col.MM) Is Nothing AndAlso _
                        Not row.Cells(col.MM).Value Is Nothing AndAlso _
                        row.Cells(col.MM).Value.ToString = MM Then
                        Return row.Index
                    End If
                Next
            End With
            Return -1
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Shared by all three option buttons. A switch raises the event for the button being cleared
    ''' and for the one being checked; both calls take the branch of whichever button is checked, so
    ''' the grid is redrawn from that type's cache.
    ''' </summary>
    Private Sub optPrePayroll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTest.CheckedChanged, optPrePayroll.CheckedChanged, optLive.CheckedChanged
        If TypeOf sender Is RadioButton Then
            Select Case True
                Case optLive.Checked
                    qlYr.Visible = True
                    qtbYr.Visible = True
                    lblDistrict.Visible = False
                    qlDiName.Visible = False
                    qcbDistricts.Visible = False
                    tsmShowFiles.Enabled = True
                    tsbShowFiles.Enabled = True
                    ' Points the current set at the cached live records, which stay Nothing until
                    ' Show Files has run in live mode.
                    _PersXmlRecords = _PersXmlLiveRecords
                    DisplayData()
                Case optTest.Checked
                    qlYr.Visible = True
                    qtbYr.Visible = True
                    lblDistrict.Visible = False
                    qlDiName.Visible = False
                    qcbDistricts.Visible = False
                    tsmShowFiles.Enabled = True
                    tsbShowFiles.Enabled = True
                    _PersXmlRecords = _PersXmlTestRecords
                    DisplayData()
                Case optPrePayroll.Checked
                    qlYr.Visible = False
                    qtbYr.Visible = False
                    lblDistrict.Visible = True
                    qlDiName.Visible = True
                    qcbDistricts.Visible = True
                    tsmShowFiles.Enabled = True
                    tsbShowFiles.Enabled = True
                    ' Pre-payroll hides the year input and shows the district controls, since
                    ' GetFiles sends the district instead of a year.
                    _PersXmlRecords = _PersXmlPrePayrollRecords
                    DisplayData()
                ' Reached when no option is checked; DisplayData then matches no case, leaves the
                ' grid empty and disables Save and Stay.
                Case Else
                    qlYr.Visible = True
                    qtbYr.Visible = True
                    lblDistrict.Visible = False
                    qlDiName.Visible = False
                    qcbDistricts.Visible = False
                    tsmShowFiles.Enabled = False
                    tsbShowFiles.Enabled = False
                    DisplayData()

            End Select

        End If
    End Sub

    ''' <summary>
    ''' An empty district text clears the name label instead of calling GetDistrictName.
    ''' </summary>
    Private Sub qcbDistricts_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles qcbDistricts.SelectionChangeCommitted
        Dim DINum As String = Trim(qcbDistricts.Text)

        If DINum = "" Then
            qlDiName.Text = ""
        Else
            qlDiName.Text = GetDistrictName(DINum)
        End If
    End Sub

    Private Sub csmAutosizeColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csmAutosizeColumns.Click
        ' Sizes the columns to their content for this session only; the widths are saved on close
        ' like any manual change.
        qgDetails.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Applies the fixed widths from SetDefaultColumnWidths; the grid context menu wires up this
    ''' item and the autosize item.
    ''' </summary>
    Private Sub csmDefaultWidths_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles csmDefaultWidths.Click
        SetDefaultColumnWidths()
    End Sub
End Class
