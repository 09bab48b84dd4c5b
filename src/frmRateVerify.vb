''' <summary>
''' Checks a table of rate rows for one district and lists what it finds as Issue/Data pairs in a
''' two-column grid. The constructor stores the calling mode, source table, district and group. Load
''' then sets up icons, status strips and grid columns before DisplayData runs. DisplayData filters
''' the rows, drops shared "000" rows that a district row replaces, and reports the earliest start,
''' the latest end, any overlapping ranges and, only when none overlap, any gaps between ranges.
''' Close, print and grid output share a wait-cursor guard, and window settings are restored on load
''' and saved on closing.
''' </summary>
Public Class frmRateVerify

    Private _MyMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    ''' <summary>
    ''' Stores the arguments only; nothing is computed until Load. pCurrentGroup falls back to an
    ''' empty string when the caller omits it.
    ''' </summary>
    Public Sub New(ByVal pCallingMode As CallingMode, ByVal pCurrentDataTable As DataTable, ByVal pCurrentDistrict As String, Optional pCurrentGroup As String = "")
        MyBase.New()
        ' InitializeComponent must run first so that grdMain and the tool strip items exist before
        ' Load touches them.
        Me.InitializeComponent()
        _CallingMode = pCallingMode
        _CurrentDataTable = pCurrentDataTable
        _CurrentDistrict = pCurrentDistrict
        _CurrentGroup = pCurrentGroup
    End Sub


    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saves the window settings that LoadFormSettings reads back in DataForm_Load.
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.SaveFormSettings(Me, "")
    End Sub

    Private _HatchColor As System.Drawing.Color
    Private _CloseCaller As Object
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private tspProgress As System.Windows.Forms.ToolStripProgressBar
    Private Shared _PinkON As Boolean
    Public Enum CallingMode
        STRS = 0
        PERS = 1
        PERSGroup = 2
    End Enum
    ''' <summary>
    ''' Returned by Description and passed to SetupFormCaption as the caption text.
    ''' </summary>
    Private _DEFAULTDESC As String = "Verify Rate"
    ''' <summary>
    ''' Holds STRS only until the constructor overwrites it with pCallingMode.
    ''' </summary>
    Private _CallingMode As CallingMode = CallingMode.STRS
    Private _CurrentDataTable As DataTable
    Private _CurrentDistrict As String
    Private _CurrentGroup As String
    Private _InitialLoad As Boolean = True


#Region " Form-level Subs and Functions -- Invoke, Load, FormatControls, DisplayValues, etc."

    ''' <summary>
    ''' The order matters here. _SSManager must exist before anything calls DisplayMode or
    ''' DisplayStatus, and FormatMainGrid must add the Issue and Data columns before DisplayData
    ''' writes to cell indices 0 and 1.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetupIcons()
        SetUpStatusStrips()
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.LoadFormSettings(Me, 1140, 605, "")
        grdMain.FileSaveLocation = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        FormatMainGrid()

        _InitialLoad = False

        ' All three calling modes run the same DisplayData, so the mode does not change how rows
        ' are filtered or checked.
        Select Case _CallingMode
            Case CallingMode.STRS
                DisplayData()
            Case CallingMode.PERS
                DisplayData()
            Case CallingMode.PERSGroup
                DisplayData()
        End Select
    End Sub

    Private Sub frmRateVerify_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Try
            ' Runs on every repaint, so the caption keeps up with the current district string. A
            ' failure here is swallowed so that painting carries on.
            TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, Description(), modGlobal.GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Activate()
    End Sub

    Public Property [Mode]() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            _MyMode = TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.ADD_MODE
            ' DisplayMode copies the stored mode into the status strip panel, provided the strips
            ' have been built.
            DisplayMode()
        End Set
    End Property

#End Region

#Region "File, Options, etc Menu Strip"

    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        ' The wait cursor doubles as a busy flag, so a second click that arrives while an action
        ' is running is ignored. The Finally block restores the cursor even if closing throws.
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            Me.CloseForm(sender)
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub tsmPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrint.Click, tsbPrintForm.Click
        ' Same busy-cursor guard as close, so printing cannot start twice at once.
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            Me.PrintForm()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub mnuGridOutput_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click
        ' Same busy-cursor guard, applied around grdMain's output of its current rows.
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub

        Try
            Me.Cursor = Cursors.WaitCursor
            grdMain.OutputGrid()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        EmployeeLoader.RearrangeDataForms()
    End Sub
#End Region

#Region " Form-Specific Functionality "
    Public Sub CloseForm(ByVal caller As Object)
        ' Records which control asked for the close before the form actually closes.
        _CloseCaller = caller
        Me.Close()
    End Sub
    Public Sub DisplayMode()
        ' Nothing is shown before SetUpStatusStrips has created _SSManager.
        If Not _SSManager Is Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Me.Mode)
        End If
    End Sub

    Private Sub FormatMainGrid()

        With grdMain
            ' Clears existing columns first, so calling this again does not add duplicate Issue
            ' and Data columns. AutoGenerateColumns is turned off so a data source cannot add
            ' columns of its own.
            .Columns.Clear()
            .AutoGenerateColumns = False

            .AutoTabInReadOnlyCell = True
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            ' Issue becomes column index 0, the index DisplayData uses for labels such as
            ' "Overlapping Date Ranges".
            .Columns.Add("Issue", "Issue")
            .Columns("Issue").HeaderText = "Issue"
            .Columns("Issue").Width = 250
            .Columns("Issue").ReadOnly = True
            .Columns("Issue").Visible = True
            ' Sorting is disabled so the summary rows stay in the order DisplayData adds them.
            .Columns("Issue").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Issue").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Issue").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Issue").DataPropertyName = "Issue"

            ' Data becomes column index 1, which receives dates and range descriptions. The 800
            ' width leaves room for the long two-range messages.
            .Columns.Add("Data", "Data")
            .Columns("Data").HeaderText = "Data"
            .Columns("Data").Width = 800
            .Columns("Data").ReadOnly = True
            .Columns("Data").Visible = True
            .Columns("Data").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Data").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Data").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Data").DataPropertyName = "Data"

        End With

    End Sub

    Public Sub DisplayStatus(ByVal message As String)
        ' Logging and the status strip update sit in separate Try blocks, so a logging failure
        ' cannot stop the message from reaching the strip.
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try

        Try

            If Not _SSManager Is Nothing Then _SSManager.setStatusMessage(message)
        Catch ex As Exception

        End Try
    End Sub

#Region "FillMainGrid"

    Private Sub DisplayData()
        Try

            Dim objTable As DataTable


            '********************Start with district


            Dim DistrictByThree As String = _CurrentDistrict.PadLeft(3, CChar("0"))

            ' Clone copies only the schema, so objTable starts empty and only rows that pass the
            ' checks below are imported into it.
            objTable = _CurrentDataTable.Clone

            Try

                ' Adds two DateTime columns used for sorting by date in the gap check. If the
                ' schema already has a column with one of these names, Add throws, the empty Catch
                ' swallows it, and any remaining Add is skipped.
                Dim DataCol As New DataColumn

                'BEGIN DATE
                DataCol.ColumnName = "SortStartDate"
                DataCol.DataType = Type.GetType("System.DateTime")
                objTable.Columns.Add(DataCol)

                'END DATE
                DataCol = New DataColumn

                DataCol.ColumnName = "SortEndDate"
                DataCol.DataType = Type.GetType("System.DateTime")
                objTable.Columns.Add(DataCol)

            Catch

            End Try

            For Each foundRow As DataRow In _CurrentDataTable.Rows
                ' Keeps shared "000" rows and rows for this district. A district row whose
                ' RateIDCode is not "0000" while RateIDType is non-blank is rejected.
                If foundRow.Item("District").ToString = "000" OrElse foundRow.Item("District").ToString = DistrictByThree Then
                    Dim IsValid As Boolean = True
                    If foundRow.Item("District").ToString <> "000" Then
                        If foundRow.Item("RateIDCode").ToString <> "0000" AndAlso foundRow.Item("RateIDType").ToString.Trim <> "" Then
                            IsValid = False ' outhouse data must be zero
                        End If
                    End If

                    ' test begin date
                    Try
                        ' Every kept row must have begin and end values that IsDate accepts,
                        ' because later steps call CDate on them without any further checks.
                        If Not IsDate(foundRow.Item("RateBeginDate")) Then
                            IsValid = False
                        End If

                        ' test end date
                        If Not IsDate(foundRow.Item("RateEndDate")) Then
                            IsValid = False
                        End If

                    Catch ex As Exception
                        IsValid = False

                    End Try
                    If IsValid = True Then
                        ' ImportRow copies the row into objTable. Its SortStartDate and
                        ' SortEndDate stay DBNull until the date loop fills them.
                        objTable.ImportRow(foundRow)
                    End If
                End If
            Next foundRow

            '*********************Delete the outhouse info
            Try
                Dim where As String
                where = "District= '" & DistrictByThree & "'"

                ' The view lists only this district's rows. Each one removes the matching "000"
                ' row with the same trimmed RateIDCode and RateIDType, so the district rate
                ' replaces the shared one.
                Dim tableView As New DataView(objTable, where, "District", DataViewRowState.CurrentRows)


                Dim strPrevRateIDCode, strPrevRateIDType As String

                For Each aRowView As DataRowView In tableView

                    strPrevRateIDCode = aRowView.Item("RateIDCode").ToString.Trim
                    strPrevRateIDType = aRowView.Item("RateIDType").ToString.Trim

                    For Each foundRow As DataRow In objTable.Rows
                        Try


                            ' Rows already marked Deleted are skipped, because reading their
                            ' Current version throws.
                            If foundRow.RowState <> DataRowState.Deleted Then
                                Dim checkDistrict As String = foundRow.Item("District", DataRowVersion.Current).ToString

                                If foundRow.Item("District", DataRowVersion.Current).ToString = "000" AndAlso foundRow.Item("RateIDCode", DataRowVersion.Current).ToString.Trim = strPrevRateIDCode AndAlso foundRow.Item("RateIDType", DataRowVersion.Current).ToString.Trim = strPrevRateIDType Then
                                    ' Exit For leaves the inner loop as soon as one row is
                                    ' deleted. So each district row removes at most one "000"
                                    ' match, and the Rows collection is not enumerated any further
                                    ' after it changes.
                                    foundRow.Delete()
                                    Exit For
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                    Next foundRow
                Next

            Catch ex As Exception

            End Try


            ' Makes the deletions final, so Rows.Count and the index-based loops below see only
            ' the surviving rows.
            objTable.AcceptChanges()

            grdMain.ClearGrid()

            ' With nothing left to check, the grid stays empty and the method returns before
            ' EnableDisableFields.
            If objTable.Rows.Count = 0 Then Exit Sub

            '**************START CODE TO FIND EARLIEST START DATE AND LATEST END DATE
            Dim dateEarliestStart As Date = Nothing
            ' Both dates start as Nothing, and isZeroDate decides when the first row should seed
            ' them instead of being compared. For rows 1/1–6/30 and 7/1–12/31 the result is 1/1
            ' and 12/31.
            Dim dateLatestEnd As Date = Nothing

            For Each foundRow As DataRow In objTable.Rows
                ' Fills the sort columns from the string form of each date. The gap check sorts
                ' and reads these columns.
                foundRow.Item("SortStartDate") = CDate(foundRow.Item("RateBeginDate").ToString)
                foundRow.Item("SortEndDate") = CDate(foundRow.Item("RateEndDate").ToString)

                If isZeroDate(dateEarliestStart) = True Then
                    dateEarliestStart = CDate(foundRow.Item("RateBeginDate"))
                Else
                    Dim tempdate As Date = CDate(foundRow.Item("RateBeginDate"))
                    If tempdate < dateEarliestStart Then
                        dateEarliestStart = tempdate
                    End If
                    tempdate = Nothing
                End If

                If isZeroDate(dateLatestEnd) = True Then
                    dateLatestEnd = CDate(foundRow.Item("RateEndDate"))
                Else
                    Dim tempdate As Date = CDate(foundRow.Item("RateEndDate"))
                    If tempdate > dateLatestEnd Then
                        dateLatestEnd = tempdate
                    End If
                    tempdate = Nothing
                End If
            Next foundRow

            ' RowIndex always holds the index of the grid row last added. Each AddRow below is
            ' followed by an increment before SetCellValue writes to that row.
            grdMain.AddRow()

            Dim RowIndex As Integer = 0
            grdMain.SetCellValue(0, RowIndex, "Earliest Start Date")
            grdMain.SetCellValue(1, RowIndex, dateEarliestStart.ToShortDateString)

            grdMain.AddRow()
            RowIndex = RowIndex + 1
            grdMain.SetCellValue(0, RowIndex, "Latest End Date")
            grdMain.SetCellValue(1, RowIndex, dateLatestEnd.ToShortDateString)
            '**************END CODE TO FIND EARLIEST START DATE AND LATEST END DATE

            '****************START OVERLAP CODE
            Dim DatesHaveOverlap As Boolean = False

            Dim currentRowIndex As Integer
            currentRowIndex = -1
            ' Compares each row with every later row in table order, whatever their district or
            ' rate code. Each unordered pair is tested once.
            For Each currentRow As DataRow In objTable.Rows
                currentRowIndex = currentRowIndex + 1

                Dim strStartDate1 As Date = CDate(currentRow.Item("RateBeginDate"))
                Dim strEndDate1 As Date = CDate(currentRow.Item("RateEndDate"))
                Dim curRateIDCode As String = currentRow.Item("RateIDCode").ToString
                Dim curDistrict As String = currentRow.Item("District").ToString

                For i As Integer = currentRowIndex + 1 To objTable.Rows.Count - 1
                    Dim strStartDate2 As Date = CDate(objTable.Rows(i).Item("RateBeginDate"))
                    Dim strEndDate2 As Date = CDate(objTable.Rows(i).Item("RateEndDate"))
                    Dim currentRateIDCode2 As String = objTable.Rows(i).Item("RateIDCode").ToString
                    Dim currentDistrict2 As String = objTable.Rows(i).Item("District").ToString

                    ' The three branches cover every overlap. In the first, row 2 starts inside
                    ' row 1. In the second, row 2 ends inside row 1. In the third, row 1 lies
                    ' strictly inside row 2. Ranges that share a single day, such as 1/1–6/30 and
                    ' 6/30–12/31, match the first branch.
                    If strStartDate1 <= strStartDate2 AndAlso _
                       strEndDate1 >= strStartDate2 Then
                        'An error has occurred...
                        grdMain.AddRow()
                        RowIndex = RowIndex + 1
                        grdMain.SetCellValue(0, RowIndex, "Overlapping Date Ranges")
                        grdMain.SetCellValue(1, RowIndex, "District:" & curDistrict & " Rate ID Code:" & curRateIDCode & " (" & strStartDate1.ToShortDateString & " - " & strEndDate1.ToShortDateString & ") and District:" & currentDistrict2 & " Rate ID Code:" & currentRateIDCode2 & " (" & strStartDate2.ToShortDateString & " - " & strEndDate2.ToShortDateString & ")")
                        DatesHaveOverlap = True
                        ' Only the first conflict found for each outer row is reported. Later rows
                        ' still get their own pass of the outer loop.
                        Exit For 'can move on from this case..

                    ElseIf strStartDate1 <= strEndDate2 AndAlso _
                           strEndDate1 >= strEndDate2 Then
                        'This is also an error
                        grdMain.AddRow()
                        RowIndex = RowIndex + 1
                        grdMain.SetCellValue(0, RowIndex, "Overlapping Date Ranges")
                        grdMain.SetCellValue(1, RowIndex, "District:" & curDistrict & " Rate ID Code:" & curRateIDCode & " (" & strStartDate1.ToShortDateString & " - " & strEndDate1.ToShortDateString & ") and District:" & currentDistrict2 & " Rate ID Code:" & currentRateIDCode2 & " (" & strStartDate2.ToShortDateString & " - " & strEndDate2.ToShortDateString & ")")
                        DatesHaveOverlap = True
                        Exit For

                    ElseIf strStartDate1 > strStartDate2 AndAlso _
                        strEndDate1 < strEndDate2 Then
                        'This is also an error
                        grdMain.AddRow()
                        RowIndex = RowIndex + 1
                        grdMain.SetCellValue(0, RowIndex, "Overlapping Date Ranges")
                        grdMain.SetCellValue(1, RowIndex, "District:" & curDistrict & " Rate ID Code:" & curRateIDCode & " (" & strStartDate1.ToShortDateString & " - " & strEndDate1.ToShortDateString & ") and District:" & currentDistrict2 & " Rate ID Code:" & currentRateIDCode2 & " (" & strStartDate2.ToShortDateString & " - " & strEndDate2.ToShortDateString & ")")
                        DatesHaveOverlap = True
                        Exit For

                    End If
                Next
            Next currentRow
            ' When no pair overlaps, one row says so, so the grid always shows a result line for
            ' this check.
            If DatesHaveOverlap = False Then
                grdMain.AddRow()
                RowIndex = RowIndex + 1
                grdMain.SetCellValue(0, RowIndex, "Overlapping Date Ranges")
                grdMain.SetCellValue(1, RowIndex, "No overlapping date ranges were found.")
            End If
            '****************END OVERLAP CODE

            '****************START CODE SEE IF NOT OVERLAPING BUT HAVING GAP IN BETWEEN
            Dim blnGapFound As Boolean = False
            Dim blnFirstRow As Boolean = True

            ' Gaps are looked for only when no ranges overlap. Otherwise the note further down
            ' reports that the check was skipped.
            If DatesHaveOverlap = False Then
                Dim MyView As DataView = objTable.DefaultView

                Dim prevStartDate1 As Date = Nothing
                Dim prevEndDate1 As Date = Nothing
                Dim currentRateIDCode1 As String = ""
                Dim currentDistrict1 As String = ""

                ' Sorting DefaultView by the DateTime column puts the ranges in start-date order,
                ' whatever order the rows came in.
                MyView.Sort = "SortStartDate ASC"

                For Each rwCurView As DataRowView In MyView
                    Dim rwCurRow As DataRow = rwCurView.Row
                    ' A gap means the next start falls more than one day after the previous end.
                    ' With a previous end of 6/30, a start of 7/1 gives 1 and counts as no gap,
                    ' while a start of 7/2 gives 2 and is reported.
                    If Not blnFirstRow AndAlso DateDiff(DateInterval.Day, prevEndDate1, CDate(rwCurRow.Item("SortStartDate"))) > 1 Then
                        grdMain.AddRow()
                        RowIndex = RowIndex + 1
                        grdMain.SetCellValue(0, RowIndex, "Gap Between Dates")
                        grdMain.SetCellValue(1, RowIndex, "District:" & currentDistrict1 & " Rate ID Code:" & currentRateIDCode1 & " (" & prevStartDate1.ToShortDateString & " - " & prevEndDate1.ToShortDateString & ") and District:" & rwCurRow.Item("District").ToString & " Rate ID Code:" & rwCurRow.Item("RateIDCode").ToString & " (" & CDate(rwCurRow.Item("SortStartDate")).ToShortDateString & " - " & CDate(rwCurRow.Item("SortEndDate")).ToShortDateString & ")")
                        blnGapFound = True
                    End If

                    'set up for next time
                    blnFirstRow = False

                    ' Remembers this row so the next row in the view can be compared with it and
                    ' both ranges can be named in the message.
                    currentDistrict1 = rwCurRow.Item("District").ToString
                    currentRateIDCode1 = rwCurRow.Item("RateIDCode").ToString
                    prevStartDate1 = CDate(rwCurRow.Item("SortStartDate"))
                    prevEndDate1 = CDate(rwCurRow.Item("SortEndDate"))
                Next
            End If

            ' Always adds a closing Gap Between Dates row that says either why gaps were not
            ' checked or that none were found.
            If blnGapFound = False Then
                If DatesHaveOverlap = True Then
                    grdMain.AddRow()
                    RowIndex = RowIndex + 1
                    grdMain.SetCellValue(0, RowIndex, "Gap Between Dates")
                    grdMain.SetCellValue(1, RowIndex, "Gap checking was skipped due to overlapping dates.")
                Else
                    grdMain.AddRow()
                    RowIndex = RowIndex + 1
                    grdMain.SetCellValue(0, RowIndex, "Gap Between Dates")
                    grdMain.SetCellValue(1, RowIndex, "No gaps exist between dates.")
                End If
            End If
            '****************END CODE SEE IF NOT OVERLAPING BUT HAVING GAP IN BETWEEN

        Catch ex As Exception
        End Try


        ' Runs after the checks even if an exception cut DisplayData short. In that case the grid
        ' keeps the rows added up to that point.
        EnableDisableFields()

    End Sub
#End Region

#End Region

#Region "Common Screen Functionality  -- SetupStatusStrips; IsTrancodeLimited Check; DisplayMode; DisplayStatus; EnableDisableFields; PrintForm"

    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.LargerBars, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.EDIT_MODE)

        Try
            Dim item As ToolStripItem
            Dim MessagePanel As System.Windows.Forms.ToolStripItem = _SSManager.MessagePanel
            Dim ProgressbarPanel As System.Windows.Forms.ToolStripItem = _SSManager.ProgressbarPanel
            Dim DataAccessModePanel As System.Windows.Forms.ToolStripItem = _SSManager.DataAccessModePanel

            ' The temporary "Employee Name" label is set up and then thrown away when the strip is
            ' cleared. Only the message, progress and mode panels are added back, in that order.
            ' If any step throws, the empty Catch skips the rest.
            item = _SSManager.UpperStatusStrip.Items.Add("")
            Dim item1 As ToolStripStatusLabel
            item1 = TryCast(item, ToolStripStatusLabel)
            item1.BorderSides = ToolStripStatusLabelBorderSides.All
            item1.BorderStyle = Border3DStyle.SunkenInner

            item.DisplayStyle = ToolStripItemDisplayStyle.Text
            item.Name = "EmployeePanel"
            item.AutoSize = True
            item.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
            item.Text = "Employee Name"
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(MessagePanel)
            _SSManager.UpperStatusStrip.Items.Add(ProgressbarPanel)
            _SSManager.UpperStatusStrip.Items.Add(DataAccessModePanel)
        Catch ex As Exception

        End Try

        _SSManager.DataAccessModePanel.Text = "Inspect"

        ' The progress bar starts hidden, in marquee style, so it shows activity rather than a
        ' percentage.
        tspProgress = _SSManager.ProgressbarPanel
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

        ' Both strips get the same color built from the same three byte values.
        _SSManager.LowerStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
        _SSManager.UpperStatusStrip.BackColor = System.Drawing.Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))

    End Sub

    Private Sub ClearScreen()
    End Sub

    Private Function Description() As String
        Return _DEFAULTDESC
    End Function

    Private Sub EnableDisableFields()

    End Sub

    Private Sub PrintForm()
        ' Hands the whole form to the shared printer routine that backs the print menu item and
        ' toolbar button.
        TELTANORSystem.TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

#End Region

#Region "Toolstrip icons and Shortcut Keys"

    Private Sub SetupIcons()

        ' Loads icons by name from the shared global store. The toolbar tooltips name the F11, F12
        ' and Shift+F11 keys that the buttons use.
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        Me.tsmPrint.ToolTipText = "Print this Form"
        Me.tsmPrint.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        Me.tsmClose.ToolTipText = "Close this Form"
        Me.tsmClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        Me.tsbClose.ToolTipText = "Close [F12]"
        Me.tsbClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        Me.tsbPrintForm.ToolTipText = "Print this Form [F11]"
        Me.tsbPrintForm.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        Me.mnuGridOutput.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        Me.tsbGridOutput.ToolTipText = "Grid Output - Shift + F11 "
        Me.tsbGridOutput.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

    End Sub

#End Region

End Class
