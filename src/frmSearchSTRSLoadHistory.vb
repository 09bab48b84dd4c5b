' Searches a server for file IDs that fall in a From/To range, lists them in a grid with a check
' column, and hands the checked IDs back to the caller through an event. Load restores the sort
' mode from a setting and the last range from shared properties, then redraws the grid from the
' shared result array left by an earlier search. Search builds a request string, stores the reply
' in that shared array and calls LoadHistoryRecords, which fills the grid and gets two sort keys
' per ID from ParseFileid. SortGrid orders the rows by one of those keys, chosen by Joolean.
' Return and Close both save the range text, then raise _ResultsReturned or _Cancelled and close;
' FormClosed writes the sort mode back as a two-letter code.
#Region " Imports "
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.PERPAY
#End Region

Public Class frmSearchSTRSLoadHistory

    ' This Form does not really work off a MasterFile.  It is searching for the names of the STRS Load History files.
    ' Also, there is no provision to store the LoadHistoryRecords for each open District Database in this form (like
    ' it was done in MasterView Form).  This form is actually handling what net one would call a "recordset".  The
    ' variables _LoadHistoryRecords and qgRecs/colFileID ARE the resultset in each case.

#Region " Private Event Declarations "

    ''' <summary>
    ''' Raised by Return with the checked file IDs, or with Nothing when no row is checked.
    ''' </summary>
    Friend Event _ResultsReturned(ByVal LoadHistoryRecords() As String)
    ''' <summary>
    ''' Raised by Close; no IDs are passed back.
    ''' </summary>
    Friend Event _Cancelled()

#End Region

#Region " Private Variables "

    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' Shared, so the last result set outlives the form and is shown again by the next instance's
    ''' Load. Search resets it to one Nothing element before it calls the server.
    ''' </summary>
    Private Shared _LoadHistoryRecords() As String
    ''' <summary>
    ''' Either 6 or 8, set in Load; it caps the length of the From and To boxes and chooses how
    ''' ParseFileid builds the date key.
    ''' </summary>
    Private IDLen As Integer
    Private UseSortOptions As Boolean
    Private Shared Joolean As Boolean  ' means Julian
    ''' <summary>
    ''' Shared with Joolean; both are copied from the menu check items and encoded into the saved
    ''' sort mode when the form closes.
    ''' </summary>
    Private Shared SortON As Boolean
    Private Shared _SavedStartDate As String = ""  ' used to teturn the user to this Masterfile after a detour into another Masterfile
    Private Shared _SavedEndDate As String = ""   ' used to teturn the user to this Masterfile after a detour into another Masterfile

#End Region

#Region "Constant Variables"
    Private Const _DEFAULTDESC As String = "Search STRS Load History"
#End Region

#Region " Properties "

    ''' <summary>
    ''' Shared, so a later instance can pre-fill the From box in Load; both Return and Close write
    ''' it.
    ''' </summary>
    Friend Shared Property SavedStartDate() As String
        Get
            Return _SavedStartDate
        End Get
        Set(ByVal value As String)
            _SavedStartDate = value
        End Set
    End Property

    Friend Shared Property SavedEndDate() As String
        Get
            Return _SavedEndDate
        End Get
        Set(ByVal value As String)
            _SavedEndDate = value
        End Set
    End Property

#End Region

#Region " Rule-of-Five Support "

    ''' <summary>
    ''' Packs the two flags into two letters, J or D for Joolean and then Y or N for SortON; for
    ''' example Julian on with sort off gives "JN". Load decodes the same four codes.
    ''' </summary>
    Private Sub frmSearchSTRSLoadHistory_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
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

    Private Sub frmSearchSTRSLoadHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.SetUpStatusStrips()
        Me.SetupIcons()
        UseSortOptions = True
        If UseSortOptions Then
            tsbSepJoolean.Visible = True
            tsmJulian.Visible = True
            tsmSort.Visible = True
        End If
        ' Setting Checked to a different state fires the CheckStateChanged handlers, which copy it
        ' into Joolean and SortON. A value other than the four codes leaves both items as they
        ' were.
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
        ' Both boxes take the same limit, 6 or 8 characters, as chosen above.
        qtbFrom.MaxLength = IDLen
        qtbTo.MaxLength = IDLen

        qtbFrom.Text = SavedStartDate
        qtbTo.Text = SavedEndDate

        ' Redraws the previous search result, if there is one, before the user searches again.
        LoadHistoryRecords()
        WindowMenu_Add(Me, Description, False)

    End Sub

    ''' <summary>
    ''' The caption falls back in steps: the district name from the dictionary, then UserDiName,
    ''' then "NO NAME" if both lookups throw.
    ''' </summary>
    Private Sub frmSearchSTRSLoadHistory_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            SetupFormCaption(Me, "Search for Files", _
                                 UserDiNo & " - " & CType(_DistrictsDictionary.Item(UserDiNo), DISTRICT).Name, "TELTANOR/OASIS")
        Catch ex As Exception
            Try
                SetupFormCaption(Me, "Search for Files", _
                                     UserDiNo & " - " & UserDiName, "TELTANOR/OASIS")
            Catch ex1 As Exception
                SetupFormCaption(Me, "Search for Files", _
                                     UserDiNo & " - " & "NO NAME", "TELTANOR/OASIS")
            End Try
        End Try
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Each step has its own Try, so a failed log write still lets the status strip update, and
    ''' neither failure reaches the caller.
    ''' </summary>
    Private Sub DisplayStatus(ByVal status As String)
        Try
            If STATUSLogging Then AppendToSTATUSLog(status, Me.Name)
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

    ''' <summary>
    ''' The progress bar belongs to the status strip manager; it starts as an empty Blocks bar with
    ''' a range of 0 to 100.
    ''' </summary>
    Protected Sub SetUpStatusStrips()

        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, True, False, False, True, True, True, TELTANOREnumerations.TELTANORStatusStripMode.NONE, TELTANOREnumerations.DATA_FORM_MODE.DFM_VIEW)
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
    ''' With Start True the bar becomes a visible marquee. With False it is shown full and
    ''' tmrStopProgress is enabled; its Tick later hides the bar and resets it.
    ''' </summary>
    Private Sub DoProgress(Optional Start As Boolean = True)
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
        Icon = GetTELTANORIcon("icoCONTACT24")

        tsmReturn.Image = GetTELTANORIcon("icoRETURN_SELECTED_24").ToBitmap
        tsbReturn.Image = tsmReturn.Image
        tsbReturn.ToolTipText = tsmReturn.Text & " [" & tsmReturn.ShortcutKeyDisplayString & "] "

        tsmPrintForm.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintForm.Image = tsmPrintForm.Image
        tsbPrintForm.ToolTipText = tsmPrintForm.Text & " [" & tsmPrintForm.ShortcutKeyDisplayString & "] "

        tsmClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbClose.Image = tsmClose.Image
        tsbClose.ToolTipText = tsmClose.Text & " [" & tsmClose.ShortcutKeyDisplayString & "] "

        tsmSearch.Image = GetTELTANORIcon("icoBINOCULR24").ToBitmap
        tsbSearch.Image = tsmSearch.Image
        tsbSearch.ToolTipText = tsmSearch.Text & " [" & tsmSearch.ShortcutKeyDisplayString & "] "

        tsmSelectAll.Image = GetTELTANORIcon("icoCHECK24").ToBitmap
        tsbSelectAll.Image = tsmSelectAll.Image
        tsbSelectAll.ToolTipText = tsmSelectAll.Text & " [" & tsmSelectAll.ShortcutKeyDisplayString & "] "

        tsmSelectNone.Image = GetTELTANORIcon("icoCOMMON_PROPERTIES_DOC24UNCHECK").ToBitmap
        tsbSelectNone.Image = tsmSelectNone.Image
        tsbSelectNone.ToolTipText = tsmSelectNone.Text & " [" & tsmSelectNone.ShortcutKeyDisplayString & "] "

        tsmSelectRange.Image = GetTELTANORIcon("icoSELECTRANGE24").ToBitmap
        tsbSelectRange.Image = tsmSelectRange.Image
        tsbSelectRange.ToolTipText = tsmSelectRange.Text & " [" & tsmSelectRange.ShortcutKeyDisplayString & "] "

    End Sub

    ''' <summary>
    ''' Flow: validate the range, reorder dates if needed, send the request, then redraw the grid
    ''' from the reply.
    ''' </summary>
    Private Sub Search()

        ReDim _LoadHistoryRecords(0)
        Dim s, fromA, toA, dater As String
        fromA = qtbFrom.Text
        toA = qtbTo.Text
        dater = "Y"

        DisplayStatus("")
        ' An empty box also fails IsNumeric, so both bounds are required.
        If Not IsNumeric(fromA) OrElse Not IsNumeric(toA) Then
            DisplayStatus("From and To File ID's must be numeric")
            Exit Sub
        End If
        If Not qckDate.Checked Then dater = "N"

        ' For a "QDBI" server with the date box checked, MMDDYY and MMDDYYYY input becomes
        ' YYYYMMDD. For example "12312024" becomes "20241231", while "123124" becomes
        ' getFullYear("24") followed by "1231". Eight characters that start with "20" are taken as
        ' already YYYYMMDD and are left unchanged.
        If _MySocketProxy.ServerDataType.Trim = "QDBI" AndAlso qckDate.Checked Then
            If qtbFrom.Text.Length = 6 Then fromA = getFullYear(Mid(qtbFrom.Text, 5, 2)) & Mid(qtbFrom.Text, 1, 2) & Mid(qtbFrom.Text, 3, 2)
            If qtbFrom.Text.Length = 8 AndAlso Mid(qtbFrom.Text, 1, 2) <> "20" Then fromA = Mid(qtbFrom.Text, 5, 4) & Mid(qtbFrom.Text, 1, 2) & Mid(qtbFrom.Text, 3, 2)

            If qtbTo.Text.Length = 6 Then toA = getFullYear(Mid(qtbTo.Text, 5, 2)) & Mid(qtbTo.Text, 1, 2) & Mid(qtbTo.Text, 3, 2)
            If qtbTo.Text.Length = 8 AndAlso Mid(qtbTo.Text, 1, 2) <> "20" Then toA = Mid(qtbTo.Text, 5, 4) & Mid(qtbTo.Text, 1, 2) & Mid(qtbTo.Text, 3, 2)
        End If

        DoProgress()

        ' The request is "PA", then each bound fixed to 8 characters with space padding, then the
        ' Y or N date flag, which makes 19 characters in all.
        s = "PA" & GetFixedLengthString(fromA, 8, " "c, True) & GetFixedLengthString(toA, 8, " "c, True) & dater
        _LoadHistoryRecords = CallForSTRSLoadHistory(_MySocketProxy, s)
        LoadHistoryRecords()

        ' DoProgress(False) sets the same values again and also starts the timer that hides the
        ' bar.
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 100

        DoProgress(False)

    End Sub

    ''' <summary>
    ''' Does nothing when the shared array is Nothing. Otherwise it clears the grid and rebuilds it
    ''' from the entries that are not Nothing.
    ''' </summary>
    Private Sub LoadHistoryRecords()
        If _LoadHistoryRecords Is Nothing Then Exit Sub
        Dim i As Integer
        With qgRecs

            .ClearGrid()
            Dim recCount As Integer = 0
            For Each entry As String In _LoadHistoryRecords
                If entry IsNot Nothing Then recCount += 1
            Next
            ' The grid is already cleared at this point, so an empty reply leaves no rows, only
            ' the status message.
            If _LoadHistoryRecords.Length = 0 OrElse (_LoadHistoryRecords.Length = 1 AndAlso _LoadHistoryRecords(0) Is Nothing) OrElse recCount = 0 Then
                DisplayStatus("no records found")
                Exit Sub
            End If
            Dim sort As String = ""
            Dim jsort As String = ""
            Dim CurrentRows As Integer = .Rows.Count
            ' Rows are sized to the entries that are not Nothing. Nothing entries are skipped without
            ' advancing i, so filled rows stay together from row 0.
            .AddRow(recCount - CurrentRows)

            For Each entry As String In _LoadHistoryRecords
                If entry Is Nothing Then Continue For
                ' Each row starts unchecked. The file ID is shown as it came back, and the two
                ' hidden sort keys come from ParseFileid.
                .SetCellValue(.Columns("colUseThisFile").Index, i, False)
                .SetCellValue(.Columns("colFileID").Index, i, entry)
                sort = ""
                jsort = ""
                ParseFileid(entry, sort, jsort)
                .SetCellValue(.Columns("colSort").Index, i, sort)
                .SetCellValue(.Columns("colSortJulian").Index, i, jsort)
                i += 1
            Next
            ' After sorting, every row except the first is deselected and the current cell moves
            ' to row 0.
            If SortON Then
                SortGrid()
                For i = 1 To .RowCount - 1
                    .Rows(i).Selected = False
                Next
                If .RowCount > 0 Then
                    .CurrentCell = .Rows(0).Cells(0)
                    .Rows(0).Selected = True
                End If

            End If
            ' Builds the plural, so 1 gives "1 record found" and 3 gives "3 records found".
            Dim f As String = "s"
            If recCount = 1 Then f = ""
            DisplayStatus(recCount.ToString & " record" & f & " found")

        End With
    End Sub

    ''' <summary>
    ''' Makes two passes over the grid, first counting the checked rows that have an ID, then
    ''' filling an array of exactly that size. Returns Nothing rather than an empty array when no
    ''' row counts.
    ''' </summary>
    Private Function GetSelectedItems() As String()

        Dim countA As Integer
        With qgRecs
            ' see how many were checked
            For r As Integer = 0 To qgRecs.Rows.Count - 1
                Dim chk As Boolean = CBool(.GetCellValue(.Columns("colUseThisFile").Index, r))
                If chk AndAlso .GetCellValue(.Columns("colFileID").Index, r) IsNot Nothing Then countA += 1
            Next
            If countA = 0 Then Return Nothing

            Dim s(countA - 1) As String
            countA = 0
            For rr As Integer = 0 To qgRecs.Rows.Count - 1
                Dim chk As Boolean = CBool(.GetCellValue(.Columns("colUseThisFile").Index, rr))
                If chk AndAlso .GetCellValue(.Columns("colFileID").Index, rr) IsNot Nothing Then
                    s(countA) = .GetCellValue(.Columns("colFileID").Index, rr).ToString
                    countA += 1
                End If
            Next

            Return s

        End With
    End Function

    ''' <summary>
    ''' Sorts ascending on the string key columns. It exits when colSort is missing.
    ''' </summary>
    Private Sub SortGrid()
        With qgRecs
            If .Columns("colSort") Is Nothing Then Exit Sub
            If Joolean Then
                .Sort(.Columns("colSortJulian"), System.ComponentModel.ListSortDirection.Ascending)
            Else
                .Sort(.Columns("colSort"), System.ComponentModel.ListSortDirection.Ascending)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Strips a leading "PA". JulianOut is the trimmed ID fixed to 8 characters with "0" padding.
    ''' The date key reorders MMDDYY or MMDDYYYY into YYYYMMDD: "PA123124" gives getFullYear("24")
    ''' followed by "1231", and "12312024" gives "20241231". When IDLen is 6, the six-character form
    ''' is always used.
    ''' </summary>
    Private Sub ParseFileid(ByVal FileID As String, ByRef yyyymmddOut As String, ByRef JulianOut As String)
        If FileID.StartsWith("PA") Then FileID = Mid(FileID, 3)
        JulianOut = GetFixedLengthString(Trim(FileID), 8, "0"c, False)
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

#End Region

#Region " Event Handlers "

#Region " Menu and Tool Bar Events "

    ''' <summary>
    ''' The range is saved first so that it reappears next time. EndEdit commits a check box that is
    ''' still being edited, so GetSelectedItems reads its final value.
    ''' </summary>
    Private Sub tsbReturn_Click(sender As System.Object, e As System.EventArgs) Handles tsbReturn.Click, tsmReturn.Click

        SavedStartDate = qtbFrom.Text
        SavedEndDate = qtbTo.Text

        qgRecs.EndEdit()
        RaiseEvent _ResultsReturned(GetSelectedItems)

        Me.Close()

    End Sub

    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click, tsmClose.Click

        SavedStartDate = qtbFrom.Text
        SavedEndDate = qtbTo.Text

        RaiseEvent _Cancelled()

        Me.Close()

    End Sub

    Private Sub tsbPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click, tsmPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsbSearch_Click(sender As System.Object, e As System.EventArgs) Handles tsbSearch.Click, tsmSearch.Click
        Search()
    End Sub

    ''' <summary>
    ''' Checks every row. Focus goes to qtbFrom and back only when the grid had it, so the grid ends
    ''' up focused as before.
    ''' </summary>
    Private Sub tsbSelectAll_Click(sender As System.Object, e As System.EventArgs) Handles tsbSelectAll.Click, tsmSelectAll.Click
        With qgRecs
            Dim gridHadFocus As Boolean = .Focused
            For r As Integer = 0 To qgRecs.Rows.Count - 1
                .SetCellValue(.Columns("colUseThisFile").Index, r, True)
            Next
            .EndEdit()
            If gridHadFocus Then
                qtbFrom.Focus()
                .Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same pattern as Select All, but it clears every check.
    ''' </summary>
    Private Sub tsbSelectNone_Click(sender As System.Object, e As System.EventArgs) Handles tsbSelectNone.Click, tsmSelectNone.Click
        With qgRecs
            Dim gridHadFocus As Boolean = .Focused
            For r As Integer = 0 To qgRecs.Rows.Count - 1
                .SetCellValue(.Columns("colUseThisFile").Index, r, False)
            Next
            .EndEdit()
            If gridHadFocus Then
                qtbFrom.Focus()
                .Focus()
            End If
        End With
    End Sub

    Private Sub tsbSelectRange_Click(sender As System.Object, e As System.EventArgs) Handles tsbSelectRange.Click, tsmSelectRange.Click
        With qgRecs
            Dim gridHadFocus As Boolean = .Focused

            ' For each selected row, flips the first cell's boolean; SetValues with one value
            ' writes only that first cell.
            For Each Ro As DataGridViewRow In .SelectedRows
                Dim val As Boolean = Not CBool(Ro.Cells(0).Value)
                Ro.SetValues(val)
            Next

            .EndEdit()
            If gridHadFocus Then
                qtbFrom.Focus()
                .Focus()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Re-sorts at once when sorting is on; otherwise only the flag changes and it takes effect at
    ''' the next sort.
    ''' </summary>
    Private Sub tsmJulian_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles tsmJulian.CheckStateChanged
        Joolean = tsmJulian.Checked
        If SortON Then SortGrid()
    End Sub

    ''' <summary>
    ''' Turning sort off keeps the current row order until the grid is next loaded.
    ''' </summary>
    Private Sub tsmSort_CheckStateChanged(sender As System.Object, e As System.EventArgs) Handles tsmSort.CheckStateChanged
        SortON = tsmSort.Checked
        If SortON Then SortGrid()
    End Sub

    ''' <summary>
    ''' Acts as a one-shot timer: it disables itself, then empties and hides the bar that
    ''' DoProgress(False) left full.
    ''' </summary>
    Private Sub tmrProgress_Tick(sender As System.Object, e As System.EventArgs) Handles tmrStopProgress.Tick
        tmrStopProgress.Enabled = False
        With tspProgress
            .Value = 0
            .Visible = False
        End With
    End Sub

#End Region

#Region " Grid Events "

    ''' <summary>
    ''' Left and Right are swallowed. End and Ctrl+End move to the first cell of the last row, and
    ''' Home moves to the first row, but only when there are rows.
    ''' </summary>
    Private Sub qgRecs_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles qgRecs.KeyDown
        If e.KeyData = Keys.Left Or e.KeyData = Keys.Right Then
            e.SuppressKeyPress = True
        ElseIf e.KeyData = Keys.End Then
            e.SuppressKeyPress = True
            If qgRecs.RowCount > 0 Then
                qgRecs.CurrentCell = qgRecs.Rows(qgRecs.RowCount - 1).Cells(0)
            End If
        ElseIf e.KeyData = (Keys.End Or Keys.Control) Then
            e.SuppressKeyPress = True
            If qgRecs.RowCount > 0 Then
                qgRecs.CurrentCell = qgRecs.Rows(qgRecs.RowCount - 1).Cells(0)
            End If
        ElseIf e.KeyData = Keys.Home Then
            e.SuppressKeyPress = True
            If qgRecs.RowCount > 0 Then
                qgRecs.CurrentCell = qgRecs.Rows(0).Cells(0)
            End If
        End If
    End Sub

#End Region

#End Region

End Class
