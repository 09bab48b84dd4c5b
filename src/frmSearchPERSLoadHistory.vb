' Provides a dialog for searching the PERS load history by a From/To file ID or date range and
' returning the file IDs the user ticks. Search validates the range, builds a request message and
' sends it to the server through GlobalServerCalls. LoadHistoryRecords then fills the grid, with
' sort keys built by ParseFileid and an optional sort done by SortGrid. The last results, the
' entered range and the Julian/sort choices are kept in shared state, so the next instance of the
' form opens showing them. Closing through Return raises _ResultsReturned with the ticked IDs;
' closing through Close raises _Cancelled.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.Utilities.Constants
Imports TELTANORSystem.Utilities.StringRoutines
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls


Public Class frmSearchPERSLoadHistory
    Inherits Form
    ''' <summary>
    ''' Carries the ticked file IDs in grid order, or Nothing when no row is ticked with a file ID.
    ''' </summary>
    Friend Event _ResultsReturned(ByVal LoadHistoryRecords() As String)
    Friend Event _Cancelled()


    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' Shared, so the results of the previous search outlive the form, and the next instance's Load
    ''' shows them again.
    ''' </summary>
    Private Shared _LoadHistoryRecords As String()
    Friend Shared Property SavedStartDate As String = ""
    Friend Shared Property SavedEndDate As String = ""
    Private IDLen As Integer
    Private UseSortOptions As Boolean
    ''' <summary>
    ''' Chooses the sort key: when True, SortGrid orders by the zero-filled Julian column, otherwise
    ''' by the YYYYMMDD column. It is kept in step with tsmJulian by its CheckStateChanged handler.
    ''' </summary>
    Private Shared Joolean As Boolean
    Private Shared SortON As Boolean
    Private Const _DEFAULTDESC As String = "Search PERS Load History"

    Private Sub frmSearchPERSLoadHistory_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Packs the two shared flags into a two-letter setting: the first letter is J (Julian) or
        ' D (date), the second is Y or N for sorting on. Load reads the same four codes back.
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

        WindowMenu_Add(Me, "", True)
    End Sub

    Private Sub frmSearchPERSLoadHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetUpStatusStrips()
        SetupIcons()

        UseSortOptions = True
        If UseSortOptions Then
            tsbSepJoolean.Visible = True
            tsmJulian.Visible = True
            tsmSort.Visible = True
        End If

        ' Setting Checked fires the CheckStateChanged handlers, which copy the state into Joolean
        ' and SortON. Any code other than the four listed leaves the menus and the shared flags as
        ' they were.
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

        ' The ID length is 6 on MPE and 8 otherwise. It caps both text boxes and also picks the
        ' date parsing branch in ParseFileid.
        If __MPE Then
            IDLen = 6
        Else
            IDLen = 8
        End If
        qtbFrom.MaxLength = IDLen
        qtbTo.MaxLength = IDLen

        qtbFrom.Text = SavedStartDate
        qtbTo.Text = SavedEndDate
        ' Shows whatever the shared array holds from an earlier search. On the first open it is
        ' Nothing, and LoadHistoryRecords returns at once.
        LoadHistoryRecords()

        WindowMenu_Add(Me, Me.Description(), False)
    End Sub

    Private Sub frmSearchPERSLoadHistory_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' Runs on every repaint. Each failure to look up or cast the district entry falls through
        ' to a simpler caption, and the last form needs no dictionary lookup at all.
        Try
            CoreRoutines.SetupFormCaption(Me, "Search for Files", TELTANORClass.UserDiNo & " - " & CType(_DistrictsDictionary.Item(TELTANORClass.UserDiNo), TELTANORSystem.Databases.PERPAY.DISTRICT).Name, "TELTANOR/OASIS")
        Catch ex As Exception
            Try
                CoreRoutines.SetupFormCaption(Me, "Search for Files", CType(_DistrictsDictionary.Item(TELTANORClass.UserDiNo), TELTANORSystem.Databases.PERPAY.DISTRICT).Name & " - " & TELTANORClass.UserDiName, "TELTANOR/OASIS")
            Catch ex2 As Exception
                CoreRoutines.SetupFormCaption(Me, "Search for Files", TELTANORClass.UserDiNo & " - NO NAME", "TELTANOR/OASIS")
            End Try
        End Try
    End Sub

    Private Sub DisplayStatus(ByVal status As String)
        ' Each step is wrapped in its own Try, so a logging or status strip failure never reaches
        ' the caller. Before SetUpStatusStrips has run, the message is only logged.
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(status, Me.Name)
            End If
        Catch ex As Exception
        End Try

        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(status)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    Protected Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, True, False, False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.JUSTPROGRESSBAR, TELTANOREnumerations.DATA_FORM_MODE.BROWSE_MODE)

        tspProgress = _SSManager.ProgressbarPanel

        With tspProgress
            .Minimum = 0
            .Maximum = 100
            .MarqueeAnimationSpeed = 50
            .Style = ProgressBarStyle.Blocks
            .Value = 0
        End With
    End Sub

    ''' <summary>
    ''' Start switches the bar to an endless marquee. Stop fills it to 100 and starts
    ''' tmrStopProgress, whose Tick hides the bar, so the full bar stays in view until the timer
    ''' first fires.
    ''' </summary>
    Private Sub DoProgress(Optional ByVal Start As Boolean = True)
        If Start Then
            With tspProgress
                .Style = ProgressBarStyle.Marquee
                .Visible = True
            End With
        Else
            With tspProgress
                .Style = ProgressBarStyle.Blocks
                .Value = 100
            End With
            tmrStopProgress.Enabled = True
        End If
    End Sub

    Private Sub SetupIcons()
        Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        tsmReturn.Image = TELTANORGlobal.GetTELTANORIcon("icoRETURN_SELECTED_24").ToBitmap()
        tsbReturn.Image = tsmReturn.Image
        tsbReturn.ToolTipText = tsmReturn.Text & " [" & tsmReturn.ShortcutKeyDisplayString & "] "

        tsmPrintForm.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintForm.Image = tsmPrintForm.Image
        tsbPrintForm.ToolTipText = tsmPrintForm.Text & " [" & tsmPrintForm.ShortcutKeyDisplayString & "] "

        tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbClose.Image = tsmClose.Image
        tsbClose.ToolTipText = tsmClose.Text & " [" & tsmClose.ShortcutKeyDisplayString & "] "

        tsmSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
        tsbSearch.Image = tsmSearch.Image
        tsbSearch.ToolTipText = tsmSearch.Text & " [" & tsmSearch.ShortcutKeyDisplayString & "] "

        tsmSelectAll.Image = TELTANORGlobal.GetTELTANORIcon("icoCHECK24").ToBitmap
        tsbSelectAll.Image = tsmSelectAll.Image
        tsbSelectAll.ToolTipText = tsmSelectAll.Text & " [" & tsmSelectAll.ShortcutKeyDisplayString & "] "

        tsmSelectNone.Image = TELTANORGlobal.GetTELTANORIcon("icoCOMMON_PROPERTIES_DOC24UNCHECK").ToBitmap
        tsbSelectNone.Image = tsmSelectNone.Image
        tsbSelectNone.ToolTipText = tsmSelectNone.Text & " [" & tsmSelectNone.ShortcutKeyDisplayString & "] "

        tsmSelectRange.Image = TELTANORGlobal.GetTELTANORIcon("icoSELECTRANGE24").ToBitmap
        tsbSelectRange.Image = tsmSelectRange.Image
        tsbSelectRange.ToolTipText = tsmSelectRange.Text & " [" & tsmSelectRange.ShortcutKeyDisplayString & "] "

    End Sub

    Private Sub Search()
        ' Resets the results to a one-element array holding Nothing, which LoadHistoryRecords
        ' treats as "no records found". On a validation exit the grid itself is left unchanged.
        ReDim _LoadHistoryRecords(0)
        Dim szDataMessageOutgoing As String
        Dim sfrom As String = qtbFrom.Text
        Dim sto As String = qtbTo.Text
        Dim sdate As String = "Y"

        Call DisplayStatus("")
        ' IsNumeric must hold for both boxes. An empty box fails here, so a search always needs
        ' both ends of the range.
        If Not IsNumeric(sfrom) OrElse Not IsNumeric(sto) Then
            Call DisplayStatus("From and To File ID's must be numeric")
            Exit Sub
        End If

        If Not qckDate.Checked Then
            sdate = "N"
        End If

        '** With QDBI files (which we expect to be the historic archive
        '** files) - pass a YYYYMMDD date range - else just pass the digits...
        If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" Then
            ' Turns MMDDYY or MMDDYYYY input into YYYYMMDD. For example, "01022024" gives "2024" &
            ' "01" & "02" = "20240102", and "010224" gives the year getFullYear returns for "24"
            ' followed by "0102". An 8-digit value starting with "20" is taken as already YYYYMMDD
            ' and sent unchanged.
            If qckDate.Checked Then
                If qtbFrom.Text.Length = 6 Then
                    sfrom = getFullYear(Mid(qtbFrom.Text, 5, 2)) & Mid(qtbFrom.Text, 1, 2) & Mid(qtbFrom.Text, 3, 2)
                End If
                If qtbFrom.Text.Length = 8 AndAlso Mid(qtbFrom.Text, 1, 2) <> "20" Then
                    sfrom = Mid(qtbFrom.Text, 5, 4) & Mid(qtbFrom.Text, 1, 2) & Mid(qtbFrom.Text, 3, 2)
                End If
                If qtbTo.Text.Length = 6 Then
                    sto = getFullYear(Mid(qtbTo.Text, 5, 2)) & Mid(qtbTo.Text, 1, 2) & Mid(qtbTo.Text, 3, 2)
                End If
                If qtbTo.Text.Length = 8 AndAlso Mid(qtbTo.Text, 1, 2) <> "20" Then
                    sto = Mid(qtbTo.Text, 5, 4) & Mid(qtbTo.Text, 1, 2) & Mid(qtbTo.Text, 3, 2)
                End If
            End If
        End If

        Call DoProgress(True)

        ' The request is "PA", then from and to, each passed through GetFixedLengthString with
        ' length 8 and a space fill, then the one-letter date flag. The server call's result
        ' replaces the shared array.
        szDataMessageOutgoing = "PA" & CoreRoutines.GetFixedLengthString(sfrom, 8, " "c, True) & CoreRoutines.GetFixedLengthString(sto, 8, " "c, True) & sdate
        _LoadHistoryRecords = GlobalServerCalls.CallForPERSLoadHistory(EntryPoint._MySocketProxy, szDataMessageOutgoing)

        LoadHistoryRecords()
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 100
        Call DoProgress(False)

    End Sub

    Private Sub LoadHistoryRecords()
        Dim subtotal As Integer
        ' Nothing means no search has run yet, so the grid is left as it is.
        If _LoadHistoryRecords Is Nothing Then Exit Sub
        With qgRecs
            .ClearGrid()
            If _LoadHistoryRecords.Length = 0 OrElse (_LoadHistoryRecords.Length = 1 AndAlso _LoadHistoryRecords(0) Is Nothing) Then
                DisplayStatus("no records found")
            Else
                Dim sYYYYMMDD As String = ""
                Dim sJulian As String = ""
                ' Read after ClearGrid, so AddRow is asked only for the rows still needed beyond
                ' those the cleared grid already holds.
                Dim LoopPoint As Integer = .Rows.Count
                ' After ClearGrid this adds one row for each filled array element. Nothing entries
                ' are skipped below, and subtotal counts only the filled rows.
                Dim found As Integer = 0
                For Each aHistoryIDorFolder In _LoadHistoryRecords
                    If Not aHistoryIDorFolder Is Nothing Then found += 1
                Next
                .AddRow(found - LoopPoint)
                For Each aHistoryIDorFolder In _LoadHistoryRecords
                    If Not aHistoryIDorFolder Is Nothing Then
                        '** NOTE: JULIAN FileID's MUST BE DISPLAYED YYMMDD...
                        .SetCellValue(.Columns("colUseThisFile").Index, subtotal, False)
                        .SetCellValue(.Columns("colFileID").Index, subtotal, CStr(aHistoryIDorFolder))
                        sYYYYMMDD = ""
                        sJulian = ""
                        Call ParseFileid(aHistoryIDorFolder, sYYYYMMDD, sJulian)
                        .SetCellValue(.Columns("colSort").Index, subtotal, sYYYYMMDD)
                        .SetCellValue(.Columns("colSortJulian").Index, subtotal, sJulian)
                        subtotal = subtotal + 1
                    End If
                Next
                ' After sorting, the loop reuses subtotal to clear every selection except row 0,
                ' then puts the current cell on the first row. With sorting off, rows stay in the
                ' order the server returned them.
                If SortON Then
                    Call SortGrid()
                    For subtotal = 1 To .RowCount - 1
                        .Rows(subtotal).Selected = False
                    Next
                    If .RowCount > 0 Then
                        .CurrentCell = .Rows(0).Cells(0)
                        .Rows(0).Selected = True
                    End If
                End If
                Dim s As String = "s"
                If found = 1 Then s = ""
                Call DisplayStatus(found.ToString & " record" & s & " found")

            End If
        End With
    End Sub

    ''' <summary>
    ''' Makes two passes with the same tests, one to count and one to fill, so the array is sized
    ''' exactly. A ticked row whose file ID cell is Nothing is skipped in both passes, so the counts
    ''' match.
    ''' </summary>
    Private Function GetSelectedItems() As String()
        With qgRecs
            Dim ids As Integer = 0
            For i As Integer = 0 To qgRecs.Rows.Count - 1
                If CBool(.GetCellValue(.Columns("colUseThisFile").Index, i)) Then
                    If Not .GetCellValue(.Columns("colFileID").Index, i) Is Nothing Then
                        ids = ids + 1
                    End If
                End If
            Next
            If ids = 0 Then
                Return Nothing
            Else
                Dim returnedvalues(ids - 1) As String
                ids = 0
                For i As Integer = 0 To qgRecs.Rows.Count - 1
                    If CBool(.GetCellValue(.Columns("colUseThisFile").Index, i)) Then
                        If Not .GetCellValue(.Columns("colFileID").Index, i) Is Nothing Then
                            returnedvalues(ids) = .GetCellValue(.Columns("colFileID").Index, i).ToString()
                            ids = ids + 1
                        End If
                    End If
                Next
                Return returnedvalues
            End If
        End With
    End Function

    Private Sub SortGrid()
        With qgRecs
            ' Only the presence of colSort is checked, even when the sort uses colSortJulian. Both
            ' sorts are ascending text sorts on the key columns.
            If Not .Columns("colSort") Is Nothing Then
                If Joolean Then
                    .Sort(.Columns("colSortJulian"), System.ComponentModel.ListSortDirection.Ascending)
                Else
                    .Sort(.Columns("colSort"), System.ComponentModel.ListSortDirection.Ascending)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns two sort keys for one file ID. A leading "PA" is stripped first. The Julian key is
    ''' the trimmed ID run through GetFixedLengthString with length 8 and a zero fill, so keys of
    ''' different lengths can be compared as text.
    ''' </summary>
    Private Sub ParseFileid(ByVal FileID As String, ByRef yyyymmddOut As String, ByRef JulianOut As String)
        If FileID.StartsWith("PA") Then
            FileID = Mid(FileID, 3)
        End If
        JulianOut = CoreRoutines.GetFixedLengthString(Trim(FileID), 8, "0"c, False)

        ' A 6-character ID is read as MMDDYY and its two-digit year is widened by getFullYear.
        ' Otherwise the ID is read as MMDDYYYY, so "01022024" becomes "20240102". The length test
        ' trims the ID but Mid reads the untrimmed string.
        If IDLen = 6 Then
            yyyymmddOut = getFullYear(Mid(FileID, 5, 2)) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
        Else
            If Trim(FileID).Length = 6 Then
                yyyymmddOut = getFullYear(Mid(FileID, 5, 2)) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
            Else
                yyyymmddOut = Mid(FileID, 5, 4) & Mid(FileID, 1, 2) & Mid(FileID, 3, 2)
            End If
        End If
    End Sub

    Private Function Description() As String
        Return _DEFAULTDESC
    End Function


    Private Sub tsbReturn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmReturn.Click, tsbReturn.Click
        ' Saves the range to the shared properties so the next instance prefills it. EndEdit
        ' commits a checkbox still being edited, so a box just clicked is counted by
        ' GetSelectedItems.
        SavedStartDate = qtbFrom.Text
        SavedEndDate = qtbTo.Text
        qgRecs.EndEdit()
        RaiseEvent _ResultsReturned(GetSelectedItems())
        Me.Close()
    End Sub

    Private Sub tsbClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmClose.Click, tsbClose.Click
        ' Saves the range like Return does, but raises _Cancelled and returns no IDs.
        SavedStartDate = qtbFrom.Text
        SavedEndDate = qtbTo.Text
        RaiseEvent _Cancelled()
        Me.Close()
    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPrintForm.Click, tsmPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsbSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSearch.Click, tsmSearch.Click
        Search()
    End Sub

    Private Sub tsbSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSelectAll.Click, tsmSelectAll.Click
        With qgRecs
            ' Ticks colUseThisFile on every row. When the grid had focus, focus is moved to
            ' qtbFrom and then back to the grid.
            Dim focusOnGrid As Boolean = .Focused
            For i As Integer = 0 To qgRecs.Rows.Count - 1
                .SetCellValue(.Columns("colUseThisFile").Index, i, True)
            Next
            .EndEdit()
            If focusOnGrid Then
                qtbFrom.Focus()
                .Focus()
            End If
        End With
    End Sub

    Private Sub tsbSelectNone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSelectNone.Click, tsmSelectNone.Click
        With qgRecs
            Dim focusOnGrid As Boolean = .Focused
            For i As Integer = 0 To qgRecs.Rows.Count - 1
                .SetCellValue(.Columns("colUseThisFile").Index, i, False)
            Next
            .EndEdit()
            If focusOnGrid Then
                qtbFrom.Focus()
                .Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Flips the tick on each selected row by reading cell 0 and writing back a single value with
    ''' SetValues. Both steps rely on the checkbox being the first column.
    ''' </summary>
    Private Sub tsbSelectRange_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSelectRange.Click, tsbSelectRange.Click
        With qgRecs
            Dim focusOnGrid As Boolean = .Focused
            For Each srow As DataGridViewRow In .SelectedRows
                Dim setvalue = Not CBool(srow.Cells(0).Value)
                srow.SetValues(setvalue)
            Next
            .EndEdit()
            If focusOnGrid Then
                qtbFrom.Focus()
                .Focus()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Changing the key re-sorts at once only while sorting is on. Otherwise the new key takes
    ''' effect at the next sort.
    ''' </summary>
    Private Sub tsmJulian_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmJulian.CheckStateChanged
        Joolean = tsmJulian.Checked
        If SortON Then
            Call SortGrid()
        End If
    End Sub

    ''' <summary>
    ''' Turning sorting off does not restore the server's order. The rows keep their current order
    ''' until the next search or load.
    ''' </summary>
    Private Sub tsmSort_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSort.CheckStateChanged
        SortON = tsmSort.Checked
        If SortON Then
            Call SortGrid()
        End If
    End Sub

    Private Sub tmrProgress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrStopProgress.Tick
        ' Disables itself first so it fires only once per DoProgress(False) call, then resets and
        ' hides the bar.
        tmrStopProgress.Enabled = False
        With tspProgress
            .Value = 0
            .Visible = False
        End With
    End Sub

    Private Sub qgRecs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles qgRecs.KeyDown
        ' KeyData includes modifiers, so the plain End test matches only End with no modifier
        ' held. Ctrl+End is handled by its own branch with the same effect. Left and Right are
        ' suppressed, and Home moves to the first row. Each jump checks RowCount so an empty grid
        ' is left alone.
        If e.KeyData = Keys.Left Or e.KeyData = Keys.Right Then
            e.SuppressKeyPress = True
        ElseIf (e.KeyData = Keys.End) Then
            e.SuppressKeyPress = True
            If qgRecs.RowCount > 0 Then
                qgRecs.CurrentCell = qgRecs.Rows(qgRecs.RowCount - 1).Cells(0)
            End If
        ElseIf (e.KeyData = (Keys.Control Or Keys.End)) Then
            e.SuppressKeyPress = True
            If qgRecs.RowCount > 0 Then
                qgRecs.CurrentCell = qgRecs.Rows(qgRecs.RowCount - 1).Cells(0)
            End If
        ElseIf (e.KeyData = Keys.Home) Then
            e.SuppressKeyPress = True
            If qgRecs.RowCount > 0 Then
                qgRecs.CurrentCell = qgRecs.Rows(0).Cells(0)
            End If
        End If
    End Sub
End Class
