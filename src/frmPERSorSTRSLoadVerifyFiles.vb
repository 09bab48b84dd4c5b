' Shows the log entries for already-loaded files in a grid, one row per file ID, and lets the user
' tick which files are OK to load before handing the results back. The constructor stores the
' caller's LoggedFiles array. Load builds the rows from that array, merging entries that share a
' file name. Return copies each row's checkbox into every array entry with that file name and
' raises _ResultsReturned with the same array; Close raises _Cancelled instead. The sort mode
' lives in two shared flags that are restored from a setting on Load and written back to it on
' FormClosed.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI
Imports TELTANORSystem.ConstantsAndStructures
Imports System.ComponentModel
Imports TELTANORSystem.Databases

Public Class frmPERSorSTRSLoadVerifyFiles
    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' The caller's array, not a copy, so VerifyLoggedFiles updates the entries the caller passed
    ''' in.
    ''' </summary>
    Private _LoggedFiles() As LoadSTRSorPERS.LoggedFiles
    Private Shared _LoadLoggedFiles() As String
    ''' <summary>
    ''' File ID layout width, 6 or 8, chosen in Load and read by ParseFileid to pick the date
    ''' layout.
    ''' </summary>
    Private IDLen As Integer
    Private UseSortOptions As Boolean

    ' -----------------------------------------------------
    ' Environment Settings  
    ' -----------------------------------------------------
    Private Shared Joolean As Boolean
    ''' <summary>
    ''' Shared like Joolean; when True, rows are sorted on load and whenever either sort option
    ''' changes.
    ''' </summary>
    Private Shared SortON As Boolean

#Region "Form Events"

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The LoggedFiles array must be supplied before Load runs; if it is Nothing, LoadLoggedFiles
    ''' leaves the grid untouched.
    ''' </summary>
    Public Sub New(LoggedFiles() As LoadSTRSorPERS.LoggedFiles)
        Me.New()
        _LoggedFiles = LoggedFiles
    End Sub
    Private Sub frmPERSorSTRSLoadVerifyFiles_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Encodes the two flags as two letters: J or D for Julian on or off, then Y or N for
        ' sorting on or off. For example, Julian unchecked with sorting checked gives "DY".
        If SortON Then
            If Joolean Then
                SettingsPERSorSTRSSORTMODE = "JY"
            Else
                SettingsPERSorSTRSSORTMODE = "DY"
            End If
        Else
            If Joolean Then
                SettingsPERSorSTRSSORTMODE = "JN"
            Else
                SettingsPERSorSTRSSORTMODE = "DN"
            End If
        End If
        ' Pairs with the call at the end of Load, but passes an empty description and the opposite
        ' flag.
        WindowMenu_Add(Me, "", True)
    End Sub
    Private Sub frmPERSorSTRSLoadVerifyFiles_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set up status strips
        qtbFocus.Left = -qtbFocus.Width
        SetUpStatusStrips()
        SetupIcons()

        UseSortOptions = True
        If UseSortOptions Then
            tsbSepJoolean.Visible = True
            tsmJulian.Visible = True
            tsmSort.Visible = True
        End If
        ' Setting Checked raises the CheckStateChanged handlers, which copy the values into the
        ' shared Joolean and SortON flags. This happens before LoadLoggedFiles so that its sort
        ' uses the restored mode. A setting outside the four codes leaves the designer defaults in
        ' place.
        Select Case SettingsPERSorSTRSSORTMODE
            Case "JY"
                tsmJulian.Checked = True
                tsmSort.Checked = True
            Case "JN"
                tsmJulian.Checked = True
                tsmSort.Checked = False
            Case "DY"
                tsmJulian.Checked = False
                tsmSort.Checked = True
            Case "DN"
                tsmJulian.Checked = False
                tsmSort.Checked = False
        End Select


        If __MPE Then
            IDLen = 6
        Else
            IDLen = 8
        End If
        ' Rows are built only after IDLen is set, because ParseFileid reads it for each new row.
        LoadLoggedFiles()
        WindowMenu_Add(Me, Description, False)
    End Sub

    Private Sub frmPERSorSTRSLoadVerifyFiles_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        ' set up the form's caption using routine in TELTANORNetBase.dll
        Try
            ' Runs on every repaint. If the district lookup or the cast throws, it falls back to a
            ' caption built from the user's district name, and then to the ID alone with "NO
            ' NAME".
            SetupFormCaption(Me, "Verify Load Files", TELTANORClass.UserDiNo & " - " & CType(_DistrictsDictionary(TELTANORClass.UserDiNo), PERPAY.DISTRICT).Name, "TELTANOR/OASIS")
        Catch ex As Exception
            Try
                SetupFormCaption(Me, "Verify Load Files", CType(_DistrictsDictionary(TELTANORClass.UserDiNo), PERPAY.DISTRICT).Name & " - " & TELTANORClass.UserDiName, "TELTANOR/OASIS")
            Catch
                SetupFormCaption(Me, "Verify Load Files", TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
            End Try
        End Try
    End Sub
    Private Sub DisplayStatus(status As String)
        ' Failures in logging or in the status strip are swallowed so that a status message can
        ' never break the caller.
        Try : If STATUSLogging Then AppendToSTATUSLog(status, Me.Name)
        Catch : End Try
        Try : If _SSManager Is Nothing Then Return
            _SSManager.setStatusMessage(status)
        Catch
        End Try
    End Sub

    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Protected Sub SetUpStatusStrips()
        ' set up the status strip using routine in TELTANORNetBase.dll
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, False, False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.Findout, TELTANOREnumerations.DATA_FORM_MODE.None)
        With _SSManager
            Me.tspProgress = .ProgressbarPanel
            With Me.tspProgress
                .Minimum = 0
                .Maximum = 100
                .MarqueeAnimationSpeed = 50
                .Style = ProgressBarStyle.Blocks
                .Value = 0
            End With
        End With
    End Sub
    ''' <summary>
    ''' Start switches the bar to marquee. Stop fills it to 100 and starts the timer, whose Tick
    ''' hides and resets the bar.
    ''' </summary>
    Private Sub DoProgress(Optional ByVal Start As Boolean = True)
        With Me.tspProgress
            If Start Then
                .Style = ProgressBarStyle.Marquee
                .Visible = True
            Else
                .Style = ProgressBarStyle.Blocks
                .Value = 100
                Me.tmrStopProgress.Enabled = True
            End If
        End With
    End Sub

    Private Sub SetupIcons()
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
        ' object menu tool strip
        SetupMenuAndButton(Me.tsmReturn, Me.tsbReturn, "icoRETURN_SELECTED_24", Nothing)
        SetupMenuAndButton(Me.tsmPrintForm, Me.tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(Me.tsmClose, Me.tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(Me.tsmSearch, Me.tsbSearch, "icoBINOCULR24", Nothing)
        SetupMenuAndButton(Me.tsmSelectAll, Me.tsbSelectAll, "icoCHECK24", Nothing)
        SetupMenuAndButton(Me.tsmSelectNone, Me.tsbSelectNone, "icoCOMMON_PROPERTIES_DOC24UNCHECK", Nothing)
        SetupMenuAndButton(Me.tsmSelectRange, Me.tsbSelectRange, "icoSELECTRANGE24", Nothing)
    End Sub
#End Region

#Region "Private functions and subs"

    Private Sub LoadLoggedFiles()
        Dim RowNo As Integer
        Dim FileIdx As Integer
        Dim stringConc As String = ""

        If _LoggedFiles Is Nothing Then Exit Sub
        With Me.qgRecs
            .ClearGrid()
            ' A single entry with no file name counts as empty, the same as a zero-length array.
            If _LoggedFiles.Length = 0 OrElse (_LoggedFiles.Length = 1 AndAlso _LoggedFiles(0).Filename Is Nothing) Then
                ' no records found
                DisplayStatus("no records found")
                Exit Sub
            End If
            Dim sortX As String = ""
            Dim sortJ As String = ""
            For Each loggedfile In _LoggedFiles
                If Not loggedfile.Filename Is Nothing Then
                    ' A linear scan of the existing rows. -1 means this file ID has no row yet, so
                    ' a new row is added. Any other value is the row to append to.
                    FileIdx = FileIndex(loggedfile.Filename)
                    If FileIdx = -1 Then
                        .AddRow()
                        RowNo = .RowCount - 1
                        .SetCellValue(.Columns("colOKtoLoad").Index, RowNo, False)
                        .SetCellValue(.Columns("colFileID").Index, RowNo, loggedfile.Filename)
                        .SetCellValue(.Columns("colProcess").Index, RowNo, loggedfile.Process)
                        .SetCellValue(.Columns("colAuditID").Index, RowNo, loggedfile.AuditID)
                        .SetCellValue(.Columns("colAuditDate").Index, RowNo, loggedfile.AuditDate.ToShortDateString)
                        .SetCellValue(.Columns("colAuditTime").Index, RowNo, loggedfile.AuditTime)
                        ' for display when sorted
                        sortX = ""
                        sortJ = ""
                        ' Fills the hidden sort keys: sortX is the date rearranged as year, month,
                        ' day, and sortJ is the fixed-length key used when sorting by Julian.
                        ParseFileid(loggedfile.Filename, sortX, sortJ)
                        .SetCellValue(.Columns("colSort").Index, RowNo, sortX)
                        .SetCellValue(.Columns("colSortJulian").Index, RowNo, sortJ)
                    Else
                        ' add to existing record data
                        RowNo = FileIdx
                        ' Each merged entry adds one more text line to the row, so the row grows
                        ' by one line height less the margins. The Process, AuditID, date and time
                        ' cells then each get the new value after a line break, keeping the lines
                        ' aligned across columns.
                        .Rows(RowNo).Height = .Rows(RowNo).Height + .RowHeight - .Margin.Top - .Margin.Bottom
                        stringConc = .GetCellValue(.Columns("colProcess").Index, RowNo).ToString
                        stringConc &= vbCrLf & loggedfile.Process
                        .SetCellValue(.Columns("colProcess").Index, RowNo, stringConc)
                        stringConc = .GetCellValue(.Columns("colAuditID").Index, RowNo).ToString
                        stringConc &= vbCrLf & loggedfile.AuditID
                        .SetCellValue(.Columns("colAuditID").Index, RowNo, stringConc)
                        stringConc = .GetCellValue(.Columns("colAuditDate").Index, RowNo).ToString
                        stringConc &= vbCrLf & loggedfile.AuditDate.ToShortDateString
                        .SetCellValue(.Columns("colAuditDate").Index, RowNo, stringConc)
                        stringConc = .GetCellValue(.Columns("colAuditTime").Index, RowNo).ToString
                        stringConc &= vbCrLf & loggedfile.AuditTime
                        .SetCellValue(.Columns("colAuditTime").Index, RowNo, stringConc)
                    End If
                End If
            Next
            If SortON Then
                SortGrid()   ' do the sort
                ' After sorting, only the first row is left selected and current. The loop starts
                ' at 1 because row 0 is selected on purpose just below.
                For RowNo = 1 To .RowCount - 1
                    .Rows(RowNo).Selected = False
                Next
                If .RowCount > 0 Then
                    .CurrentCell = .Rows(0).Cells(0)
                    .Rows(0).Selected = True
                End If
            End If
            Dim ss As String = "s"
            If _LoggedFiles.Length = 1 Then ss = ""
            ' The count is the length of the array, which includes merged duplicates and entries
            ' with no file name, so it can exceed the number of rows.
            DisplayStatus(_LoggedFiles.Length.ToString & " file" & ss & " already loaded")
        End With
    End Sub

    Private Function FileIndex(Fileid As String) As Integer
        ' looks for  existence of row with passed parameter FileID

        With Me.qgRecs
            For Row As Integer = 0 To .RowCount - 1
                ' Compares the displayed text exactly, so file IDs that differ only in case give
                ' separate rows. Returns the first match.
                If .GetCellValue(.Columns("colFileID").Index, Row).ToString = Fileid Then
                    Return Row
                End If
            Next
        End With
        Return -1
    End Function

    Private Sub SortGrid()
        With Me.qgRecs
            ' Returns early when the sort column is missing. The same call is made from the check
            ' handlers, which can run before any rows exist.
            If .Columns("colSort") Is Nothing Then Return
            If Joolean Then
                .Sort(.Columns("colSortJulian"), ListSortDirection.Ascending)
            Else
                .Sort(.Columns("colSort"), ListSortDirection.Ascending)
            End If
        End With
    End Sub

    Private Sub VerifyLoggedFiles()
        Dim OKtoLoad As Boolean
        Dim Fileid As String

        With Me.qgRecs
            OKtoLoad = False
            For Row As Integer = 0 To Me.qgRecs.Rows.Count - 1
                ' Rows whose file ID formats to an empty string are skipped, and their entries
                ' keep their existing OKtoLoad value.
                Fileid = Format(.GetCellValue(.Columns("colFileID").Index, Row), "")
                If Fileid = "" Then Continue For
                OKtoLoad = CBool(.GetCellValue(.Columns("colOKtoLoad").Index, Row))
                ' Every array entry with this file name gets the flag from its merged row, so
                ' duplicates always share one answer.
                For Inx As Integer = 0 To _LoggedFiles.Length - 1
                    If Fileid = _LoggedFiles(Inx).Filename Then
                        _LoggedFiles(Inx).OKtoLoad = OKtoLoad
                    End If
                Next
            Next
        End With
    End Sub

    Private Function GetSelectedItems() As String()
        With Me.qgRecs
            Dim Ctr As Integer
            Dim Inx As Integer
            Dim arr() As String

            ' Uses two passes: first it counts ticked rows that have a file ID, then it fills an
            ' array of exactly that size. When nothing is ticked it returns Nothing, not an empty
            ' array.
            For Row As Integer = 0 To Me.qgRecs.Rows.Count - 1
                If CBool(.GetCellValue(.Columns("colOKtoLoad").Index, Row)) Then
                    If Not .GetCellValue(.Columns("colFileID").Index, Row) Is Nothing Then Ctr += 1
                End If
            Next
            If Ctr = 0 Then Return Nothing
            ReDim arr(Ctr - 1)
            Inx = 0
            For Row As Integer = 0 To Me.qgRecs.Rows.Count - 1
                If CBool(.GetCellValue(.Columns("colOKtoLoad").Index, Row)) Then
                    If Not .GetCellValue(.Columns("colFileID").Index, Row) Is Nothing Then
                        arr(Inx) = .GetCellValue(.Columns("colFileID").Index, Row).ToString
                        Inx += 1
                    End If
                End If
            Next
            Return arr
        End With
    End Function
    Private Function GetUnSelectedItems() As String()
        With Me.qgRecs
            Dim Ctr As Integer
            Dim Inx As Integer
            Dim arr() As String

            For Row As Integer = 0 To Me.qgRecs.Rows.Count - 1
                ' A row counts here if it is unticked or has no file ID.
                If Not CBool(.GetCellValue(.Columns("colOKtoLoad").Index, Row)) OrElse .GetCellValue(.Columns("colFileID").Index, Row) Is Nothing Then
                    Ctr += 1
                End If
            Next
            If Ctr = 0 Then Return Nothing
            ReDim arr(Ctr - 1)
            Inx = 0
            For Row As Integer = 0 To Me.qgRecs.Rows.Count - 1
                If Not CBool(.GetCellValue(.Columns("colOKtoLoad").Index, Row)) OrElse .GetCellValue(.Columns("colFileID").Index, Row) Is Nothing Then
                    arr(Inx) = .GetCellValue(.Columns("colFileID").Index, Row).ToString
                    Inx += 1
                End If
            Next
            Return arr
        End With
    End Function

    Private Sub ParseFileid(FileID As String, ByRef yyyymmddOut As String, ByRef JulianOut As String)
        ' for MPE load files IDLen=6 default was designed fpr ePERS so default IDLen = 8 if not MPE
        If FileID.StartsWith("PA") Then FileID = Mid(FileID, 3)  ' FOR OASIS only - will go away

        ' The Julian key is produced by the helper with a length of 8 and a fill character of "0".
        JulianOut = GetFixedLengthString(FileID, 8, "0"c, False)
        If IDLen = 6 Then
            ' With 6-character IDs, characters 5 and 6 are a two-digit year that getFullYear
            ' expands, and characters 1 to 4 give the month and day.
            yyyymmddOut = getFullYear(Mid(FileID, 5, 2)) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
        Else
            ' With 8-character IDs the year is characters 5 to 8. For example, "01152024" becomes
            ' "2024" & "01" & "15" = "20240115".
            yyyymmddOut = Mid(FileID, 5, 4) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
        End If
    End Sub

#End Region

#Region "Properties and Methods"
    Private Function Description() As String
        Return "Verify Load Files"
    End Function

#End Region

#Region "Protected Events and Event Methods "

    ''' <summary>
    ''' Raised only by Return, after the grid's checkboxes have been copied into the array it
    ''' carries.
    ''' </summary>
    Friend Event _ResultsReturned(LoggedFiles() As LoadSTRSorPERS.LoggedFiles)
    Friend Event _Cancelled()

#End Region

#Region "Control Events"
    Private Sub tsbReturn_Click(sender As Object, e As EventArgs) Handles tsmReturn.Click, tsbReturn.Click
        ' Commits any pending checkbox edit so that VerifyLoggedFiles reads the value the user
        ' sees.
        Me.qgRecs.EndEdit()
        VerifyLoggedFiles()
        RaiseEvent _ResultsReturned(_LoggedFiles)
        Me.Close()
    End Sub
    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click, tsbClose.Click
        RaiseEvent _Cancelled()
        Me.Close()
    End Sub
    Private Sub tsbPrintForm_Click(sender As Object, e As EventArgs) Handles tsmPrintForm.Click, tsbPrintForm.Click
        PrintForm()
    End Sub
    Private Sub tsbSelectAll_Click(sender As Object, e As EventArgs) Handles tsmSelectAll.Click, tsbSelectAll.Click
        With Me.qgRecs
            ' Records whether the grid had focus before the bulk change. If it did, focus is moved
            ' to the off-screen textbox and back so that the grid loses and regains focus after
            ' the new values are set.
            Dim FromTextbox As Boolean = .Focused
            For Lin As Integer = 0 To Me.qgRecs.Rows.Count - 1
                .SetCellValue(.Columns("colOKtoLoad").Index, Lin, True)
            Next
            .EndEdit()
            If FromTextbox Then
                Me.qtbFocus.Focus()
                .Focus()
            End If
        End With
    End Sub

    Private Sub tsbSelectNone_Click(sender As Object, e As EventArgs) Handles tsmSelectNone.Click, tsbSelectNone.Click
        With Me.qgRecs
            Dim FromTextbox As Boolean = .Focused
            For Lin As Integer = 0 To Me.qgRecs.Rows.Count - 1
                .SetCellValue(.Columns("colOKtoLoad").Index, Lin, False)
            Next
            .EndEdit()
            If FromTextbox Then
                Me.qtbFocus.Focus()
                .Focus()
            End If
        End With
    End Sub

    Private Sub tsbSelectRange_Click(sender As Object, e As EventArgs) Handles tsmSelectRange.Click, tsbSelectRange.Click
        With Me.qgRecs
            Dim FromTextbox As Boolean = .Focused
            ' Toggles the first cell of each selected row. SetValues fills cells from the first
            ' column, so only that cell changes.
            For Each dataRow As DataGridViewRow In .SelectedRows
                Dim Status As Boolean = Not CBool(dataRow.Cells(0).Value)
                dataRow.SetValues(Status)
            Next
            .EndEdit()
            If FromTextbox Then
                Me.qtbFocus.Focus()
                .Focus()
            End If
        End With
    End Sub

    Private Sub tsmJulian_CheckStateChanged(sender As Object, e As EventArgs) Handles tsmJulian.CheckStateChanged
        Joolean = tsmJulian.Checked
        ' Re-sorts straight away when sorting is on; if sorting is off, the Julian choice takes
        ' effect when sorting is next turned on.
        If SortON Then SortGrid()   ' do the sort
    End Sub

    Private Sub tsmSort_CheckStateChanged(sender As Object, e As EventArgs) Handles tsmSort.CheckStateChanged
        SortON = tsmSort.Checked
        If SortON Then SortGrid()   ' do the sort
    End Sub
    Private Sub tmrProgress_Tick(sender As Object, e As EventArgs) Handles tmrStopProgress.Tick
        ' Works as a one-shot timer: it disables itself and then hides the bar that DoProgress
        ' filled.
        Me.tmrStopProgress.Enabled = False
        With Me.tspProgress
            .Value = 0
            .Visible = False
        End With
    End Sub

#End Region

    Private Sub qgRecs_KeyDown(sender As Object, e As KeyEventArgs) Handles qgRecs.KeyDown
        ' disable left & right arrows that move focus between column cells
        If e.KeyData = Keys.Left Or e.KeyData = Keys.Right Then
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.End Then
            e.SuppressKeyPress = True
            If Me.qgRecs.RowCount > 0 Then
                Me.qgRecs.CurrentCell = Me.qgRecs.Rows(Me.qgRecs.RowCount - 1).Cells(0)
            End If
        ElseIf e.KeyData = (Keys.Control Or Keys.End) Then
            e.SuppressKeyPress = True
            If Me.qgRecs.RowCount > 0 Then
                Me.qgRecs.CurrentCell = Me.qgRecs.Rows(Me.qgRecs.RowCount - 1).Cells(0)
            End If
        ElseIf e.KeyData = Keys.Home Then
            e.SuppressKeyPress = True
            If Me.qgRecs.RowCount > 0 Then
                Me.qgRecs.CurrentCell = Me.qgRecs.Rows(0).Cells(0)
            End If
        End If
    End Sub
End Class
