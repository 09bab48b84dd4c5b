' Fills the qgRetTrans grid from D_STRS_TRANS records, lets the user blank transaction rows, and
' picks the default STRS year and month shown when the form opens. LoadStrsTransField writes one
' record into a row, keeps the record in the row's Tag and builds the colSort key that SortGrid
' orders by. TsmClearRow_Click uses ColumnIndex to find the two calendar columns, which need their
' own handling. SetupPresetDate either uses saved defaults or waits for a transaction-control
' query, chooses the latest open or reopened period, and then sets _STRSPresetDate from the loaded
' control record.
Imports System.ComponentModel
Imports TELTANORSystem.Databases.QPSEL
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Friend Class FrmSTRSData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every column of grid row `row` from dst. BlankRow shows numeric zeros as empty cells
    ''' rather than "0". The row Tag keeps the record itself, which TsmClearRow_Click later reads
    ''' back.
    ''' </summary>
    Private Sub LoadStrsTransField(row As Integer, dst As D_STRS_TRANS, Optional BlankRow As Boolean = False)
        Dim hldr As String = ""
        Dim sort As String
        With qgRetTrans
            .Rows(row).Tag = dst
            .SetCellValue(.Columns("colRowNumber").Index, row, (row + 1).ToString())
            ' The key joins the trimmed status, fixed to 2 characters with spaces, and the
            ' sequence number, fixed to 3 characters with zeros. A plain string sort on colSort
            ' therefore groups rows by status and then by sequence.
            sort = CoreRoutines.GetFixedLengthString(Trim(dst.DstStatus), 2, " ", True) & CoreRoutines.GetFixedLengthString(dst.DstSeqNo.ToString(), 3, "0", False)

            .SetCellValue(.Columns("colSort").Index, row, sort)
            .SetCellValue(.Columns("colSeqNo").Index, row, dst.DstSeqNo.ToString())
            .SetCellValue(.Columns("colStatus").Index, row, dst.DstStatus)
            .SetCellValue(.Columns("colMembCode").Index, row, dst.DstMembCode)
            .SetCellValue(.Columns("colRetAcctCode").Index, row, dst.DstRetAcctCode)
            .SetCellValue(.Columns("colExpectedPay").Index, row, dst.DstExpectPayPeriod)
            .SetCellValue(.Columns("colServiceType").Index, row, dst.DstServiceType)
            .SetCellValue(.Columns("colEarningType").Index, row, dst.DstEarningsType)
            .SetCellValue(.Columns("colTimeBase").Index, row, dst.DstTimeBase)
            ' Each amount follows the same pattern: zero shows as "" or "0" depending on BlankRow,
            ' and any other value is formatted with two decimals, so 12.5 is shown as "12.50".
            If dst.DstUnits = 0 Then
                .SetCellValue(.Columns("colUnits").Index, row, IIf(BlankRow, "", "0").ToString())
            Else
                .SetCellValue(.Columns("colUnits").Index, row, Format(dst.DstUnits, "0.00"))
            End If
            If dst.DstRetBaseSalary = 0 Then
                .SetCellValue(.Columns("colRetBaseSalary").Index, row, IIf(BlankRow, "", "0").ToString())
            Else
                .SetCellValue(.Columns("colRetBaseSalary").Index, row, Format(dst.DstRetBaseSalary, "0.00"))
            End If
            .SetCellValue(.Columns("colRetPayCode").Index, row, dst.DstRetPayCode)
            If dst.DstRetGross = 0 Then
                .SetCellValue(.Columns("colRetGross").Index, row, IIf(BlankRow, "", "0").ToString())
            Else
                .SetCellValue(.Columns("colRetGross").Index, row, Format(dst.DstRetGross, "0.00"))
            End If
            If dst.DstRetRate = 0 Then
                .SetCellValue(.Columns("colRetRate").Index, row, IIf(BlankRow, "", "0").ToString())
            Else
                .SetCellValue(.Columns("colRetRate").Index, row, Format(dst.DstRetRate, "0.00"))
            End If
            .SetCellValue(.Columns("colRetContCode").Index, row, dst.DstRetContCode)
            If dst.DstRetContAmt = 0 Then
                .SetCellValue(.Columns("colRetContAmt").Index, row, IIf(BlankRow, "", "0").ToString())
            Else
                .SetCellValue(.Columns("colRetContAmt").Index, row, Format(dst.DstRetContAmt, "0.00"))
            End If
            If dst.DstBoContRate = 0 Then
                .SetCellValue(.Columns("colBoContRate").Index, row, IIf(BlankRow, "", "0").ToString())
            Else
                .SetCellValue(.Columns("colBoContRate").Index, row, Format(dst.DstBoContRate, "0.00"))
            End If
            If dst.DstBoContAmt = 0 Then
                .SetCellValue(.Columns("colBoContAmt").Index, row, IIf(BlankRow, "", "0").ToString())
            Else
                .SetCellValue(.Columns("colBoContAmt").Index, row, Format(dst.DstBoContAmt, "0.00"))
            End If
            ' Zero dates are shown as empty cells rather than as a placeholder date.
            If isZeroDate(dst.DstServBeganDate) Then
                .SetCellValue(.Columns("colServBeganDate").Index, row, "")
            Else
                .SetCellValue(.Columns("colServBeganDate").Index, row, dst.DstServBeganDate.ToShortDateString())
            End If

            If isZeroDate(dst.DstServEndedDate) Then
                .SetCellValue(.Columns("colServEndedDate").Index, row, "")
            Else
                .SetCellValue(.Columns("colServEndedDate").Index, row, dst.DstServEndedDate.ToShortDateString())
            End If
            .SetCellValue(.Columns("colWrNo").Index, row, dst.DstWrNo)
            .SetCellValue(.Columns("colAuditID").Index, row, dst.DstAuditId)
            .SetCellValue(.Columns("colCcClassCode").Index, row, dst.DstCcClassCode)
            If dst.DstCcBaseHours = 0 Then
                .SetCellValue(.Columns("colCcBaseHours").Index, row, IIf(BlankRow, "", "0").ToString())
            Else
                .SetCellValue(.Columns("colCcBaseHours").Index, row, Format(dst.DstCcBaseHours, "0.00"))
            End If
            If dst.DstHoursPerDay = 0 Then
                .SetCellValue(.Columns("colHoursPerDay").Index, row, IIf(BlankRow, "", "0").ToString())
            Else
                .SetCellValue(.Columns("colHoursPerDay").Index, row, Format(dst.DstHoursPerDay, "0.00"))

            End If
            If isZeroDate(dst.DstAuditDate) Then
                .SetCellValue(.Columns("colAuditDate").Index, row, "")
            Else
                .SetCellValue(.Columns("colAuditDate").Index, row, dst.DstAuditDate.ToShortDateString())
            End If
            hldr = HPTimeToStr(dst.DstAuditTime, True, True, "")
            .SetCellValue(.Columns("colAuditTime").Index, row, hldr)
            ' Rows with status "I" are locked as a whole.
            .Rows(row).ReadOnly = Trim(dst.DstStatus) = "I"
            Try
                ' An inactive row stays visible only when its record is tagged "NEW" or
                ' _ShowInactive is set. Any exception in this block is caught and discarded, so
                ' the cell locks after the failing line are not applied.
                .Rows(row).Visible = ((dst.Tag).ToString.ToUpper = "NEW") OrElse Trim(dst.DstStatus) <> "I" OrElse _ShowInactive
                .Rows(row).Cells("colStatus").ReadOnly = (Trim(dst.DstStatus) = "I") Or dst.DstStatus.ToUpper = "NEW"
                .Rows(row).Cells("colAuditDate").ReadOnly = True
                .Rows(row).Cells("colAuditTime").ReadOnly = True
                .Rows(row).Cells("colAuditID").ReadOnly = True
                .Rows(row).Cells("colRowNumber").ReadOnly = True
                .Rows(row).Cells("colSeqNo").ReadOnly = True
            Catch ex As Exception
                Dim x As Exception = ex
            End Try


            Try
                'New Fields used for Validation
                If _MySocketProxy.ServerDataType.Trim() = "QDBI" OrElse UserSecurityManager.USERSEC_DSTRECVH.Enabled Then
                    If Not IsNothing(dst.DstExtValidFlag) Then
                        ' Only the exact flag "**", after trimming, checks the box. Any other
                        ' value clears it, and a Nothing flag leaves the cell unchanged.
                        If dst.DstExtValidFlag.Trim = "**" Then
                            .SetCellValue(.Columns("colExtValidFlag").Index, row, True)
                        Else
                            .SetCellValue(.Columns("colExtValidFlag").Index, row, False)
                        End If
                    End If
                    ' When the new rate is zero, the old DstRetRate is shown as it is. A nonzero
                    ' new rate is multiplied by 100, so 0.1425 is shown as "14.2500".
                    If dst.DstRetRateNew = 0 Then
                        If dst.DstRetRate = 0 Then
                            .SetCellValue(.Columns("colRetRateNew").Index, row, IIf(BlankRow, "", "0").ToString())
                        Else
                            .SetCellValue(.Columns("colRetRateNew").Index, row, Format(dst.DstRetRate, "0.0000"))
                        End If
                    Else
                        .SetCellValue(.Columns("colRetRateNew").Index, row, Format(dst.DstRetRateNew * 100, "0.0000"))
                    End If

                    If dst.DstBoContRateNew = 0 Then
                        If dst.DstBoContRate = 0 Then
                            .SetCellValue(.Columns("colBoContRateNew").Index, row, IIf(BlankRow, "", "0").ToString())
                        Else
                            .SetCellValue(.Columns("colBoContRateNew").Index, row, Format(dst.DstBoContRate, "0.0000"))
                        End If
                    Else
                        .SetCellValue(.Columns("colBoContRateNew").Index, row, Format(dst.DstBoContRateNew * 100, "0.0000"))
                    End If

                    If Not IsNothing(dst.DstRetSystem) Then
                        If dst.DstRetSystem.Trim <> "" Then
                            ' A one-character system code such as "3" is padded on the left to
                            ' "03".
                            .SetCellValue(.Columns("colRetSystem").Index, row, dst.DstRetSystem.PadLeft(2, "0"))
                        Else
                            .SetCellValue(.Columns("colRetSystem").Index, row, "")
                        End If
                    Else
                        .SetCellValue(.Columns("colRetSystem").Index, row, "")
                    End If
                Else
                    .SetCellValue(.Columns("colExtValidFlag").Index, row, False)
                    .SetCellValue(.Columns("colRetRateNew").Index, row, "0")
                    .SetCellValue(.Columns("colBoContRateNew").Index, row, "0")
                    .SetCellValue(.Columns("colRetSystem").Index, row, "")
                End If
            Catch ex As Exception
                Dim x As Exception = ex
            End Try
        End With
    End Sub

    Private Sub SortGrid()
        With qgRetTrans
            ' Relies on colSort being filled by LoadStrsTransField for every row.
            .Sort(.Columns("colSort"), ListSortDirection.Ascending)
        End With
    End Sub
    ''' <summary>
    ''' Blanks the editable data columns of the current row, or of every selected row. Rows whose
    ''' record Tag is "Original" are never cleared.
    ''' </summary>
    Private Sub TsmClearRow_Click(sender As Object, e As System.EventArgs) Handles tsmClearRow.Click, tsbClearRow.Click
        With qgRetTrans
            ' Commits any pending cell edit first, so the value being typed is not written back
            ' after the row is blanked.
            .EndEdit()

            If Not .CurrentRow Is Nothing Then
                Dim rowid As Integer = .CurrentRow.Index
                Dim dst As D_STRS_TRANS = .CurrentRow.Tag


                ' With no full-row selection, only the row holding the current cell is cleared.
                If qgRetTrans.SelectedRows.Count = 0 Then
                    If dst.Tag.ToString() = "Original" Then Exit Sub

                    Dim SBIndex = ColumnIndex("colServBeganDate")
                    Dim SEIndex = ColumnIndex("colServEndedDate")

                    .CurrentCell = .Rows(rowid).Cells("colStatus")
                    ' Walks column indexes from colMembCode through colWrNo inclusive. Any column
                    ' whose index lies in that range is blanked, including columns added later
                    ' between them.
                    For x As Integer = .Columns("colMembCode").Index To .Columns("colWrNo").Index
                        ' The two service dates are calendar cells, so they are cleared through
                        ' TELTANORNullableCalendarCell. A failure on either one is caught and that
                        ' single cell is skipped.
                        If x = SBIndex Then
                            Try
                                CType(.Rows(rowid).Cells(x), TELTANORNullableCalendarCell).Value = ""
                            Catch ex As Exception
                                Dim k As Exception = ex
                            End Try

                        ElseIf x = SEIndex Then
                            Try
                                CType(.Rows(rowid).Cells(x), TELTANORNullableCalendarCell).Value = ""
                            Catch ex As Exception
                                Dim z As Exception = ex
                            End Try
                        Else
                            .SetCellValue(x, rowid, "")
                        End If
                    Next x
                Else
                    For Each row As DataGridViewRow In qgRetTrans.SelectedRows
                        Dim itemDst As D_STRS_TRANS = row.Tag


                        ' Exit Sub stops the whole loop at the first "Original" row. Selected rows
                        ' handled before it stay cleared, and the rows after it are left
                        ' untouched.
                        If itemDst.Tag.ToString() = "Original" Then Exit Sub

                        Dim SBIndex = ColumnIndex("colServBeganDate")
                        Dim SEIndex = ColumnIndex("colServEndedDate")

                        .CurrentCell = row.Cells("colStatus")
                        For x As Integer = .Columns("colMembCode").Index To .Columns("colWrNo").Index
                            If x = SBIndex Then
                                Try
                                    CType(row.Cells(x), TELTANORNullableCalendarCell).Value = ""
                                Catch ex As Exception
                                    Dim k As Exception = ex
                                End Try

                            ElseIf x = SEIndex Then
                                Try
                                    CType(row.Cells(x), TELTANORNullableCalendarCell).Value = ""
                                Catch ex As Exception
                                    Dim z As Exception = ex
                                End Try
                            Else
                                row.Cells(x).Value = ""
                            End If
                        Next x
                    Next

                End If

            End If
        End With

    End Sub
    ''' <summary>
    ''' Maps a column or record field name to a qgRetTrans column index, or returns -1 for an empty
    ''' or unknown name.
    ''' </summary>
    Private Function ColumnIndex(FieldName As String) As Integer
        If FieldName = "" Then
            Return -1
        ElseIf FieldName.ToLower.StartsWith("dst") Then
            FieldName = "col" & FieldName.Substring(3)
        End If
        If qgRetTrans.Columns(FieldName) Is Nothing Then Return -1
        Return qgRetTrans.Columns(FieldName).Index
    End Function

    ''' <summary>
    ''' Sets the year and month controls, then derives _STRSPresetDate as the first day of the
    ''' chosen month. _LoadingDefaults is held True while the controls are being set.
    ''' </summary>
    Private Sub SetupPresetDate(Optional StartFromUserEntry As Boolean = False)
        Dim strMonth As Integer = 0
        Dim strYear As Integer = 0
        Try
            _LoadingDefaults = True
            ' Saved defaults take priority and skip the server query entirely. Both the month and
            ' the year must be non-empty.
            If _DefaultSTRSMonth <> "" AndAlso _DefaultSTRSYear <> "" Then
                qtxtYear.Text = _DefaultSTRSYear
                SetSTRSActualMonth(qcboMonth, _DefaultSTRSMonth)
                LoadSTRSMonthIDCombo(qcboMonthID, qcboMonth.SelectedIndex)
                SelectItemByString(qcboMonthID, _DefaultSTRSMonth, 2)
                strYear = _DefaultSTRSYear
                strMonth = GetSTRSActualMonth(_DefaultSTRSMonth)
            Else
                With MTransCtl.SearchMultipleParms
                    .RetirementSystem = MTransCtl.eRetirementSystem.STRS
                    ' The search year is taken from the text box only when it holds four digits.
                    ' Otherwise it falls back to getFullYear(UserYear).
                    If (IsNumeric(qtxtYear.Text)) AndAlso qtxtYear.Text.Length = 4 Then
                        .Year = qtxtYear.Text
                    Else
                        .Year = getFullYear(UserYear)
                    End If
                    .Month = ""
                    .Status = ""
                    .DateOpenStartValue = Nothing
                    .DateOpenEndValue = Nothing
                    .DateClosedStartValue = Nothing
                    .DateClosedEndValue = Nothing

                    .DateReopenedStartValue = Nothing
                    .DateReopenedEndValue = Nothing
                End With

                ' GetMultipleRecords answers through NotifyGetRecordsDone. The loop below pumps UI
                ' messages until _GettingData turns False, so the reply path must clear that flag
                ' or the form stays in this loop.
                AddHandler MTransCtl.NotifyGetRecordsDone, AddressOf TransCtlDataRcvd
                _GettingData = True
                MTransCtl.GetMultipleRecords(_MySocketProxy)
                While _GettingData
                    Application.DoEvents()
                End While


                Dim dc As KeyValuePair(Of String, M_TRANS_CTL)
                ' Reads _OriginalDic after the wait. When it is empty, the "No Data Default"
                ' branch is used instead.
                If _OriginalDic.Count > 0 Then
                    Dim bestMonth As Integer = 0
                    Dim BestYear As Integer = 0
                    Dim bestRepMonth As Integer = 0
                    For Each dc In _OriginalDic
                        ' Only control records with status "O" or "R" can become the preset
                        ' period.
                        If dc.Value.MtcStatus = "O" OrElse dc.Value.MtcStatus = "R" Then
                            If bestMonth = 0 Then
                                bestMonth = GetSTRSActualMonth(dc.Value.MtcRepMonth.ToString.PadLeft(2, "0"))
                                bestRepMonth = dc.Value.MtcRepMonth
                                ' Actual months 7 to 12 belong to the year before the search year,
                                ' and months 1 to 6 to the search year itself.
                                If bestMonth > 6 AndAlso bestMonth < 13 Then
                                    BestYear = CInt(MTransCtl.SearchMultipleParms.Year) - 1
                                Else
                                    BestYear = MTransCtl.SearchMultipleParms.Year
                                End If
                            Else
                                Dim chkMonth As Integer = GetSTRSActualMonth(dc.Value.MtcRepMonth.ToString.PadLeft(2, "0"))
                                Dim ChkYear As Integer = 0
                                If chkMonth > 6 AndAlso chkMonth < 13 Then
                                    ChkYear = CInt(MTransCtl.SearchMultipleParms.Year) - 1
                                Else
                                    ChkYear = MTransCtl.SearchMultipleParms.Year
                                End If

                                ' A later record replaces the current best only when its
                                ' report-month code is higher. It must also be in the same derived
                                ' year with an actual month at least as late, or in a later
                                ' derived year. For example, a best at actual month 8 in year Y-1
                                ' is replaced by a record at actual month 2 in year Y with a
                                ' higher code, through the second branch.
                                If ChkYear = BestYear AndAlso chkMonth >= bestMonth AndAlso CInt(dc.Value.MtcRepMonth) > bestRepMonth Then
                                    bestMonth = GetSTRSActualMonth(dc.Value.MtcRepMonth.ToString.PadLeft(2, "0"))
                                    bestRepMonth = dc.Value.MtcRepMonth
                                    BestYear = ChkYear
                                ElseIf ChkYear > BestYear AndAlso CInt(dc.Value.MtcRepMonth) > bestRepMonth Then
                                    bestMonth = GetSTRSActualMonth(dc.Value.MtcRepMonth.ToString.PadLeft(2, "0"))
                                    bestRepMonth = dc.Value.MtcRepMonth
                                    BestYear = ChkYear
                                End If
                            End If
                        End If
                    Next
                    ' The year shown is always the search year, not BestYear. If no record had
                    ' status "O" or "R", bestMonth and bestRepMonth stay 0 and "00" is passed to
                    ' the combos.
                    strYear = MTransCtl.SearchMultipleParms.Year
                    strMonth = bestMonth
                    qtxtYear.Text = strYear.ToString
                    ' The month combos are set from the report-month code, while strMonth keeps
                    ' the actual month for the date calculation below.
                    SetSTRSActualMonth(qcboMonth, bestRepMonth.ToString.PadLeft(2, "0"))
                    LoadSTRSMonthIDCombo(qcboMonthID, qcboMonth.SelectedIndex)
                    SelectItemByString(qcboMonthID, bestRepMonth.ToString.PadLeft(2, "0"), 2)
                    ' An actual month of 13 is treated as month 7 when the preset date is built.
                    If strMonth = 13 Then strMonth = 7
                Else 'No Data Default
                    If (IsNumeric(qtxtYear.Text)) AndAlso qtxtYear.Text.Length = 4 Then
                        strYear = qtxtYear.Text
                    Else
                        strYear = getFullYear(UserYear)
                        qtxtYear.Text = strYear.ToString
                    End If
                    ' With no control records, month 7 is used.
                    strMonth = 7 'Current 0nly
                    qtxtYear.Text = strYear.ToString
                    SetSTRSActualMonth(qcboMonth, strMonth.ToString.PadLeft(2, "0"))
                    LoadSTRSMonthIDCombo(qcboMonthID, qcboMonth.SelectedIndex)
                    SelectItemByString(qcboMonthID, strMonth.ToString.PadLeft(2, "0"), 2)
                End If
            End If
        Catch ex As Exception
            ' On any failure the preset date is left unchanged. Finally still resets
            ' _LoadingDefaults before the method exits.
            Exit Sub
        Finally
            _LoadingDefaults = False
        End Try
        Try
            ' The control record is loaded again for the period now selected in the controls. The
            ' preset date is set only when that record's status is "O" or "R".
            GetMTRANSCTL()
            ShowMTRANSCTLStatus()
            If Not IsNothing(_MTransCtlRec.MtcStatus) Then
                If _MTransCtlRec.MtcStatus = "O" OrElse _MTransCtlRec.MtcStatus = "R" Then
                    ' Uses the same year split as the search. For example, strYear Y with strMonth
                    ' 9 gives the first of month 9 in year Y-1, while strMonth 3 gives month 3 of
                    ' year Y.
                    If strMonth > 6 Then
                        _STRSPresetDate = DateSerial(strYear - 1, strMonth, 1)
                    Else
                        _STRSPresetDate = DateSerial(strYear, strMonth, 1)
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class
