' Backs a form for viewing PERS retirement transactions by report period: it validates the year
' field, toggles the SSN caption, saves and restores the widths of the qgRetTrans grid's columns,
' and copies one D_PERS_TRANS record into another. Its menu handlers pass the current employee to
' EmployeeLoader to show, close, minimize or arrange data forms. A period scan calls GetMTRANSCTLX
' for every month from 1997 through 2011 and adds one TeltanorGridNET1 row per control record
' found; clicking a row loads that year and month back into the search fields. The _IsSearching
' and _IsProcessing flags are the shared busy state: no new fetch starts while either is set, and
' callers spin on Application.DoEvents until both clear.
Imports System.ComponentModel
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.GUI.Controls

Partial Class frmPERSData_Developer
    Inherits System.Windows.Forms.Form

#Region " Form declarations "


#End Region

    ''' <summary>
    ''' A blank year passes without action and non-numeric text cancels the focus change. A numeric
    ''' year is accepted when it is below 100 or above 1900: "97" passes and "2005" passes, but
    ''' "250" is rejected. An accepted year is rewritten through getFullYear, the control record is
    ''' re-fetched and the grid search is rerun.
    ''' </summary>
    Private Sub qtxtYear_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles qtxtYear.Validating
        If Not BlankStringValue(qtxtYear.Text) Then
            If Not IsNumeric(qtxtYear.Text) Then
                Me.DisplayStatus("Year should be 1, 2 or 4 digits")
                e.Cancel = True
                Return
            End If
            Dim yr As Integer = CInt(qtxtYear.Text)
            If yr < 100 Or yr > 1900 Then
                'Year is OK
                qtxtYear.Text = TELTANORSystem.TELTANORNetBase.CoreRoutines.getFullYear(qtxtYear.Text)
                ' The force flag is raised only around this one GetMTRANSCTL call and lowered
                ' straight after it, so later lookups don't see it.
                _ForceMTRANSCtlSearch = True
                GetMTRANSCTL()
                _ForceMTRANSCtlSearch = False
                ShowMTRANSCTLStatus()
                Search()
            Else
                'Year is not within range
                Me.DisplayStatus("Year out of range")
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub btnSSN_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSSN.Click
        Me.ShowHideSSN()
    End Sub

    Private Sub ShowHideSSN()
        ' The caption's current visibility decides the new state, and the button text then names
        ' the next action.
        If lblSSNCaption.Visible Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub

    Private Sub SaveColumnWidths()
        ' The column count is stored as text next to the width array so that later readers know
        ' how many entries to expect.
        Dim n As Integer = qgRetTrans.Columns.Count
        SettingsPERSFormColCount = n.ToString

        ' An upper bound of Count - 1 gives exactly one slot per column. With zero columns the
        ' bound is -1, which gives an empty array, and the loop below does not run.
        ReDim SettingsPERSFormColWidths(qgRetTrans.Columns.Count - 1)
        n = qgRetTrans.Columns.Count - 1
        For i As Integer = 0 To n
            SettingsPERSFormColWidths(i) = qgRetTrans.Columns(i).Width.ToString
        Next i
    End Sub

    ''' <summary>
    ''' Copies every listed field from dptOrig into dpt. Both are ByRef, so the assignments reach
    ''' the caller's variable even if D_PERS_TRANS is a value type.
    ''' </summary>
    Private Sub FillDptFromOrig(ByRef dptOrig As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS, ByRef dpt As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS, Optional ByVal SkipStatus As Boolean = True)
        dpt.DptAuditDate = dptOrig.DptAuditDate
        dpt.DptAuditId = dptOrig.DptAuditId
        dpt.DptAuditTime = dptOrig.DptAuditTime
        dpt.DptBoContAmt = dptOrig.DptBoContAmt
        dpt.DptBoContCode = dptOrig.DptBoContCode
        dpt.DptDiNo = dptOrig.DptDiNo
        dpt.DptPersCoverageCode = dptOrig.DptPersCoverageCode
        dpt.DptRepMonth = dptOrig.DptRepMonth
        dpt.DptRepYear = dptOrig.DptRepYear
        dpt.DptRetBaseSalary = dptOrig.DptRetBaseSalary
        dpt.DptRetContAmt = dptOrig.DptRetContAmt
        dpt.DptRetContCode = dptOrig.DptRetContCode
        dpt.DptRetGross = dptOrig.DptRetGross
        dpt.DptRetPayCode = dptOrig.DptRetPayCode
        dpt.DptRetRate = dptOrig.DptRetRate
        dpt.DptSeqNo = dptOrig.DptSeqNo
        dpt.DptServMonth = dptOrig.DptServMonth
        dpt.DptServYear = dptOrig.DptServYear
        dpt.DptSsn = dptOrig.DptSsn
        dpt.DptSsn0 = dptOrig.DptSsn0
        dpt.DptSsn02 = dptOrig.DptSsn02
        dpt.DptSsn2 = dptOrig.DptSsn2
        ' With the default SkipStatus of True, dpt keeps its own DptStatus. Status is copied
        ' across only when the caller passes False.
        If Not SkipStatus Then
            dpt.DptStatus = dptOrig.DptStatus
        End If
        dpt.DptSurvBen = dptOrig.DptSurvBen
        dpt.DptUnits = dptOrig.DptUnits
        dpt.DptWorkSched = dptOrig.DptWorkSched
        dpt.DptWrNo = dptOrig.DptWrNo
        dpt.DptWrNo2 = dptOrig.DptWrNo2
    End Sub

    Private Sub frmPERSData_Developer_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    ''' <summary>
    ''' Falls back to _DEFAULTDESC when no link node is set; otherwise trims the node's description
    ''' before returning it.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        End If
        Return Trim(_MyLinkNode.Description)
    End Function

    ''' <summary>
    ''' Passes status messages raised by the control-record object on to this form's status display.
    ''' </summary>
    Private Sub _MTransCtl_DisplayStatusMessage(ByVal msg As String) Handles _MTransCtl.DisplayStatusMessage
        Me.DisplayStatus(msg)
    End Sub

    ''' <summary>
    ''' Shared by the toolbar button and the menu item. It raises the stop flag and asks the control
    ''' object to cancel its record fetch.
    ''' </summary>
    Private Sub tsbStopSearching_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbStopSearching.Click, tsmStopSearching.Click
        _StopSearching_Clicked = True
        ToggleCancelButton(False)
        Me._MTransCtl.CancelGetRecords()
    End Sub

    Private Sub ToggleCancelButton(ByVal OnOff As Boolean)
    End Sub

    ''' <summary>
    ''' The same pattern is used by each handler below: it converts CurrentEmployee with
    ''' Employee.FromStructure and hands the result to the matching EmployeeLoader call.
    ''' </summary>
    Private Sub tsmShowThis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmShowThis.Click
        EmployeeLoader.ShowAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmShowOthers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmShowOthers.Click
        EmployeeLoader.ShowAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpThis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCloseEmpThis.Click
        EmployeeLoader.CloseAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmCloseEmpOthers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmCloseEmpOthers.Click
        EmployeeLoader.CloseAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeThis_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmMinimizeThis.Click
        EmployeeLoader.MinimizeAllDataFormsForEmployee(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub tsmMinimizeOthers_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmMinimizeOthers.Click
        EmployeeLoader.MinimizeAllDataFormsForOtherEmployees(Employee.FromStructure(CurrentEmployee))
    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RearrangeAllScreensToolStripMenuItem.Click
        EmployeeLoader.RearrangeDataForms()
    End Sub

    ''' <summary>
    ''' The button is disabled during the scan so that it cannot start again while the nested
    ''' DoEvents loops are running. The scan covers 15 years times 12 months, which is 180 requests.
    ''' </summary>
    Private Sub btnGetAllPeriods_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGetAllPeriods.Click
        btnGetAllPeriods.Enabled = False
        TeltanorGridNET1.Rows.Clear()
        For yr As Integer = 1997 To 2011
            For mo As Integer = 1 To 12
                ' GetMTRANSCTLX returns False without searching while a search is busy, so the
                ' loop waits here first. That keeps months from being skipped merely because the
                ' previous fetch is still finishing.
                Do While _IsSearching Or _IsProcessing
                    Application.DoEvents()
                Loop
                ' A month whose fetch failed or was refused adds no grid row.
                If Not GetMTRANSCTLX(yr, mo) Then Continue For
                Do While _IsSearching Or _IsProcessing
                    Application.DoEvents()
                Loop
                With _MTransCtl.Requested_MTransCtl
                    ' A row is added only when the fetched control record has a status.
                    If .MtcStatus IsNot Nothing Then
                        ' Builds a key from the status, the full year and the month in that order.
                        ' A status "A" with year "1998" and month "03" would give "A199803".
                        Dim status_yr_mo As String = .MtcStatus & modGlobal.getFullYear(.MtcRepYear) & .MtcRepMonth
                        Dim month As String = .MtcRepMonth
                        Dim year As String = modGlobal.getFullYear(.MtcRepYear)
                        Dim rs As String = .MtcRetSystem

                        Dim status As String = .MtcStatus
                        Dim opened As Date = .MtcDateOpened
                        Dim closed As Date = .MtcDateClosed
                        Dim reopened As Date = .MtcDateReopened
                        With TeltanorGridNET1
                            .AddRow()
                            ' AddRow appends a row, so the new row is the last one. Its header
                            ' shows a 1-based number, so row index 0 is labelled "1".
                            Dim row As Integer = .Rows.Count - 1
                            .Rows(row).HeaderCell.Value = (row + 1).ToString
                            .SetCellValue(.Columns("qcolStatusYearMonth").Index, row, status_yr_mo)
                            .SetCellValue(.Columns("qcolmonth").Index, row, month)
                            .SetCellValue(.Columns("qcolYear").Index, row, year)
                            .SetCellValue(.Columns("qcolStatus").Index, row, status)
                            ' Zero dates leave their cells empty instead of showing a placeholder
                            ' date.
                            If Not isZeroDate(opened) Then
                                .SetCellValue(.Columns("qcolOpened").Index, row, opened.ToShortDateString)
                            End If
                            If Not isZeroDate(closed) Then
                                .SetCellValue(.Columns("qcolClosed").Index, row, closed.ToShortDateString)
                            End If
                            If Not isZeroDate(reopened) Then
                                .SetCellValue(.Columns("qcolReopened").Index, row, reopened.ToShortDateString)
                            End If
                            .SetCellValue(.Columns("qcolRS").Index, row, rs)
                        End With
                    End If
                End With
            Next mo
        Next yr
        btnGetAllPeriods.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns True once a fetch for the given year and month has run to completion. It returns
    ''' False when a search is already running, before SearchParms is touched, or when the fetch
    ''' throws.
    ''' </summary>
    Private Function GetMTRANSCTLX(ByVal yr As Integer, ByVal mo As Integer) As Boolean
        _StopSearching_Clicked = False
        _MTransCtlRec = New TELTANORSystem.Databases.RETSYS.M_TRANS_CTL
        Dim SParms As New MTransCtl.MTransCtlSearchParms
        SParms.Year = yr.ToString
        ' Pads the month to two digits, so a month of 3 becomes "03".
        SParms.Month = Format(mo, "00")
        SParms.RetirementSystem = MTransCtl.eRetirementSystem.PERS
        If _IsSearching Or _IsProcessing Then
            Return False
        End If
        _MTransCtl.SearchParms = SParms
        Try
            ' MTransCtlDataRcvd is hooked up before the flags are set and GetRecords is called.
            ' The wait loop below exits once both busy flags are clear.
            AddHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
            _IsSearching = True : _IsProcessing = False
            StartProgress()
            ToggleCancelButton(True)
            _MTransCtl.GetRecords(EntryPoint._MySocketProxy)

            'wait for standard search to complete
            Do While _IsSearching Or _IsProcessing
                Application.DoEvents()
            Loop
        Catch ex As Exception
            ' On failure both flags are cleared so that callers' wait loops can exit, and the
            ' handler is removed before the error message is shown.
            _IsSearching = False : _IsProcessing = False
            RemoveHandler _MTransCtl.NotifyGetRecordsDone, AddressOf MTransCtlDataRcvd
            ToggleCancelButton(False)
            CloseProgress(False)
            Me.DisplayStatus(ex.Message)
            Return False
        End Try
        ToggleCancelButton(False)
        CloseProgress(True)
        Return True
    End Function

    Private Sub TeltanorGridNET1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles TeltanorGridNET1.CellClick
        ' Negative indices come from clicks on header cells, and those clicks are ignored.
        If e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 Then
            With Me.TeltanorGridNET1
                Dim strYear As String = .GetCellValue(.Columns("qcolYear").Index, e.RowIndex).ToString
                Dim strMonth As String = .GetCellValue(.Columns("qcolmonth").Index, e.RowIndex).ToString
                Me.qtxtYear.Text = strYear
                ' Months are stored 1-based while the combo is 0-based, so a month cell of "3"
                ' selects index 2. The commit handler is then called directly so that the period
                ' loads just as it would after a user's choice.
                Me.qcboMonth.SelectedIndex = CInt(strMonth) - 1
                Me.qcboMonth_SelectionChangeCommitted(TeltanorGridNET1, New System.EventArgs)
            End With
        End If
    End Sub

    Private Sub tsbRestoreDefaultColumnWidths_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbRestoreDefaultColumnWidths.Click, tsmRestoreDefaultColumnWidths.Click
        Try
            ' If an exception is thrown, the remaining columns are left as they are and the error
            ' is discarded. Columns that were already reset keep their default widths.
            For Each col As DataGridViewColumn In qgRetTrans.Columns
                col.Width = DefaultColumnWidth(col.Name)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Looks up the default width for a qgRetTrans column by its name. For example, "colRetRate"
    ''' gives 72. Empty, Nothing or unlisted names get 100.
    ''' </summary>
    Private Function DefaultColumnWidth(ByVal colname As String) As Integer
        'get correct col width for colname
        If colname Is Nothing OrElse colname = "" Then
            Return 100
        End If
        Dim n As Integer = 100
        Select Case colname
            Case "colSeqNo"
                n = 35
            Case "colStatus"
                n = 47
            Case "colPersCoverageCode"
                n = 42
            Case "colUnits"
                n = 38
            Case "colRetBaseSalary"
                n = 58
            Case "colRetPayCode"
                n = 36
            Case "colRetGross"
                n = 57
            Case "colRetRate"
                n = 72
            Case "colRetContCode"
                n = 71
            Case "colRetContAmt"
                n = 71
            Case "colSurvBen"
                n = 48
            Case "colBoContCode"
                n = 55
            Case "colBoContAmt"
                n = 62
            Case "colWorkSched"
                n = 55
            Case "colServYear"
                n = 34
            Case "colServMonth"
                n = 43
            Case "colWrNo"
                n = 62
            Case "colWrNo2"
                n = 62
            Case "colAuditID"
                n = 77
            Case "colAuditDate"
                n = 68
            Case "colAuditTime"
                n = 70
        End Select
        Return n
    End Function

End Class
