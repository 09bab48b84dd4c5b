' Turns the rows of the qgRetTrans grid into D_PERS_TRANS records ready for saving, and decides
' which rows actually need to be saved. GetSaveData walks the grid, starts each record from the
' blank record NewDpt builds, and fills it from the row's cells. It then compares the record with
' the original record held in the row's Tag through DPTDirty, and checks it with ValidateData.
' Collected records are published in _tempPERSTransData only when the whole pass succeeds; any
' validation failure stops the pass and focuses the cell at fault.
Imports TELTANOR.HRCart.Interfaces
Imports TELTANOR.HRCART.BusinessLogic
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetShared
Imports TELTANORSystem.RestClients

Partial Class frmPERSData
    Inherits System.Windows.Forms.Form

#Region "Save"

    ''' <summary>
    ''' Returns True only when at least one changed or purged row was collected into
    ''' _tempPERSTransData. An empty grid, no changes, a rejected SC type or a validation error all
    ''' return False.
    ''' </summary>
    Private Function GetSaveData() As Boolean
        Dim count As Integer
        If qgRetTrans.Rows.Count = 0 Then Return False

        Dim strMessage As String = String.Empty
        Dim strErrColumn As String = String.Empty
        Dim colName As String = String.Empty
        Dim purgedDPTs(0) As D_PERS_TRANS
        Dim currentDPT As D_PERS_TRANS
        Dim newDPT As D_PERS_TRANS
        Dim _curCell As DataGridViewCell = Nothing
        Dim _value As Double
        Dim iValue As Integer
        Dim _rowindex As Integer = -1

        ' The reset runs before any row is read, so a failed pass leaves a fresh one-slot array
        ' rather than the records from an earlier save.
        ReDim _tempPERSTransData(0)

        With qgRetTrans
            ' Commits any cell still being edited, so the values read below include the user's
            ' last keystrokes.
            .EndEdit()

            For Each ROW As DataGridViewRow In .Rows
                If ROW.IsNewRow Then Continue For

                ''deal with blanks - there cannot be blanks
                For Each _curCell In ROW.Cells
                    ' Empty cells become "" so that the many .Value.ToString calls below cannot
                    ' fail on Nothing.
                    If _curCell.Value Is Nothing Then
                        colName = _curCell.OwningColumn.Name
                        _curCell.Value = ""
                    End If
                Next

                _rowindex = ROW.Index
                ' The row's Tag holds the record as it was loaded, which is the baseline for
                ' DPTDirty and for FillDptFromOrig.
                currentDPT = CType(ROW.Tag, D_PERS_TRANS)
                ' Rows whose original record already has status "I", and rows RowHasValue rejects,
                ' are never collected.
                If currentDPT.DptStatus <> "I" AndAlso RowHasValue(ROW.Index) Then
                    newDPT = Me.NewDpt()
                    newDPT.Tag = "temp"  'these are not db records so their tag should mark them as temp

                    iValue = 0
                    _curCell = ROW.Cells("colSeqNo")
                    ' A sequence number that does not parse keeps the 0 set by NewDpt.
                    If Int32.TryParse(_curCell.Value.ToString, iValue) Then newDPT.DptSeqNo = iValue

                    ' A grid status of "new" is saved as "A". Any other status is upper-cased, so
                    ' "i" also takes the purge branch.
                    If ROW.Cells("colStatus").Value.ToString = "new" Then newDPT.DptStatus = "A" Else newDPT.DptStatus = ROW.Cells("colStatus").Value.ToString.ToUpper

                    ' Purge rows skip both DPTDirty and ValidateData, so they are always
                    ' collected.
                    If newDPT.DptStatus = "I" Then
                        FillDptFromOrig(currentDPT, newDPT, True)  ''we just set values needed to purge the existing record
                    Else
                        newDPT.DptPersCoverageCode = ROW.Cells("colPersCoverageCode").Value.ToString.Trim

                        _value = 0.0
                        _curCell = ROW.Cells("colUnits")
                        ' Each numeric cell follows this pattern: a value that does not parse,
                        ' such as "" or "abc", leaves the 0 from NewDpt, while "12.5" gives 12.5.
                        If Double.TryParse(_curCell.Value.ToString, _value) Then newDPT.DptUnits = _value

                        _value = 0.0
                        _curCell = ROW.Cells("colRetBaseSalary")
                        If Double.TryParse(_curCell.Value.ToString, _value) Then newDPT.DptRetBaseSalary = _value

                        newDPT.DptRetPayCode = ROW.Cells("colRetPayCode").Value.ToString

                        _value = 0.0
                        _curCell = ROW.Cells("colRetGross")
                        If Double.TryParse(_curCell.Value.ToString, _value) Then newDPT.DptRetGross = _value

                        _value = 0.0
                        _curCell = ROW.Cells("colRetRate")
                        If Double.TryParse(_curCell.Value.ToString, _value) Then newDPT.DptRetRate = _value


                        iValue = 0
                        _curCell = ROW.Cells("colRetContCode")
                        If IsNumeric(_curCell.Value) Then Int32.TryParse(_curCell.Value.ToString, iValue)
                        ' The code is the parsed integer padded to two digits: "5" gives "05",
                        ' "12" gives "12", and a blank, non-numeric or non-integer value such as
                        ' "3.5" gives "00".
                        newDPT.DptRetContCode = iValue.ToString.PadLeft(2, "0"c)

                        _value = 0.0
                        _curCell = ROW.Cells("colRetContAmt")
                        If Double.TryParse(_curCell.Value.ToString, _value) Then newDPT.DptRetContAmt = _value

                        _value = 0.0
                        _curCell = ROW.Cells("colSurvBen")
                        If Double.TryParse(_curCell.Value.ToString, _value) Then newDPT.DptSurvBen = _value

                        newDPT.DptBoContCode = ROW.Cells("colBoContCode").Value.ToString

                        _value = 0.0
                        _curCell = ROW.Cells("colBoContAmt")
                        If Double.TryParse(_curCell.Value.ToString, _value) Then newDPT.DptBoContAmt = _value

                        newDPT.DptWorkSched = ROW.Cells("colWorkSched").Value.ToString

                        newDPT.DptServYear = ROW.Cells("colServYear").Value.ToString.Trim
                        newDPT.DptServMonth = ROW.Cells("colServMonth").Value.ToString.Trim

                        ''this should all be numeric
                        If IsNumeric(Trim(ROW.Cells("colWrNo").Value.ToString)) Then newDPT.DptWrNo = CoreRoutines.GetFixedLengthString(Trim(ROW.Cells("colWrNo").Value.ToString), 8, "0"c, False)
                        newDPT.DptWrNo2 = CoreRoutines.GetFixedLengthString(Trim(ROW.Cells("colWrNo2").Value.ToString), 8, "0"c, False)

                        If Not IsNumeric(newDPT.DptWrNo2) Then newDPT.DptWrNo2 = "00000000"

                        newDPT.DptAuditId = ""
                        newDPT.DptAuditDate = TELTANORDateTimePicker.ZERO_DATE
                        newDPT.DptAuditTime = 0
                        newDPT.DptDiNo = _CurrentEmployee.District
                        newDPT.DptRepMonth = Me.Month

                        iValue = 0
                        ' A year box that is not an integer stops the whole pass with an error,
                        ' even if earlier rows were fine.
                        If Not Int32.TryParse(qtxtYear.Text, iValue) Then
                            strMessage = "Service Period Year required."
                            GoTo HandleError
                        End If
                        ' Strings.Right keeps the last two digits of the year, so 2024 becomes
                        ' "24".
                        newDPT.DptRepYear = CoreRoutines.GetFixedLengthString(Strings.Right(iValue.ToString, 2), 2, "0"c, False)
                        newDPT.DptSsn = currentDPT.DptSsn
                        newDPT.DptSsn0 = currentDPT.DptSsn0
                        newDPT.DptSsn02 = currentDPT.DptSsn02
                        newDPT.DptSsn2 = currentDPT.DptSsn2
                        Try
                            ' The flag is "**" on a QDBI server or when the USERSEC_DPTRECVH
                            ' permission is on, and otherwise two spaces. These are the same
                            ' conditions under which DPTDirty compares the extended fields. If the
                            ' check throws, the "" from NewDpt stays.
                            If EntryPoint._MySocketProxy.ServerDataType.Trim() = "QDBI" Then
                                newDPT.DptExtValidFlag = "**"
                            ElseIf UserSecurityManager.USERSEC_DPTRECVH.Enabled Then
                                newDPT.DptExtValidFlag = "**"
                            Else
                                newDPT.DptExtValidFlag = Space(2)
                            End If
                        Catch ex As Exception

                        End Try
                        ' In each Try block below, the field is set to its default first, so an
                        ' exception leaves that default in place. Dates that IsDate rejects also
                        ' stay ZERO_DATE.
                        Try
                            newDPT.DptServBegDate = TELTANORDateTimePicker.ZERO_DATE
                            If Not (ROW.Cells("colServBegDate").Value) Is Nothing Then
                                If IsDate(Trim(ROW.Cells("colServBegDate").Value.ToString)) Then newDPT.DptServBegDate = CDate(ROW.Cells("colServBegDate").Value)
                            End If
                        Catch ex As Exception

                        End Try
                        Try
                            newDPT.DptServEndDate = TELTANORDateTimePicker.ZERO_DATE
                            If Not (ROW.Cells("colServEndDate").Value) Is Nothing Then
                                If IsDate(Trim(ROW.Cells("colServEndDate").Value.ToString)) Then newDPT.DptServEndDate = CDate(ROW.Cells("colServEndDate").Value)
                            End If
                        Catch ex As Exception

                        End Try
                        Try
                            newDPT.DptPuContAmt = 0.0
                            _value = 0.0
                            _curCell = ROW.Cells("colPuContAmt")
                            If Double.TryParse(_curCell.Value.ToString, _value) Then newDPT.DptPuContAmt = _value
                        Catch ex As Exception

                        End Try
                        Try
                            newDPT.DptScType = Space(4)
                            If (ROW.Cells("colScType").Value) IsNot Nothing Then newDPT.DptScType = ROW.Cells("colScType").Value.ToString.ToUpper.Trim
                            'If there is an original subcontrect type, it has to be in the subcontract type table. Otherwise you can erase it.
                            If ROW.Cells("colOrgSCType").Value.ToString.ToUpper.Trim <> newDPT.DptScType.Trim Then
                                ' This is reached only when the SC type differs from the one the
                                ' row was loaded with. A new type marked UnselectableValue = 'Y'
                                ' in the _PERSCTType data rejects the whole save through its own
                                ' message box, not through HandleError.
                                Dim sTypes As String = $"TypeCode= '{newDPT.DptScType}' AND UnselectableValue ='Y'"
                                If _PERSCTType.RecordData.Select(sTypes).Length > 0 Then
                                    MsgBox("SC Type " & newDPT.DptScType.Trim & " cannot be selected as a value.  It was in an original record but is not in the masterfile records.")
                                    Return False
                                End If
                            End If
                        Catch ex As Exception

                        End Try
                        Try
                            newDPT.DptScCat = Space(4)
                            If (ROW.Cells("colScCat").Value) IsNot Nothing Then newDPT.DptScCat = ROW.Cells("colScCat").Value.ToString.ToUpper.Trim

                        Catch ex As Exception

                        End Try
                        Try
                            ' DptMiscFlags is a fixed 20-character field: characters 1–2 come from
                            ' colMiscFlags and characters 3–20 come from colMiscFlags2. Each part
                            ' is written only when its cell is numeric.
                            newDPT.DptMiscFlags = Space(20)
                            If (ROW.Cells("colMiscFlags").Value) IsNot Nothing Then
                                ' The Mid statement writes at most two characters, so "7" becomes
                                ' "07" and "123" writes only "12". The field stays 20 characters
                                ' long.
                                If IsNumeric(ROW.Cells("colMiscFlags").Value.ToString.Trim()) Then Mid(newDPT.DptMiscFlags, 1, 2) = ROW.Cells("colMiscFlags").Value.ToString.Trim().PadLeft(2, "0"c)
                            End If
                            If (ROW.Cells("colMiscFlags2").Value) IsNot Nothing Then
                                If IsNumeric(ROW.Cells("colMiscFlags2").Value.ToString.Trim()) Then Mid(newDPT.DptMiscFlags, 3, 18) = ROW.Cells("colMiscFlags2").Value.ToString.Trim().PadRight(18, " "c)
                            End If
                        Catch ex As Exception

                        End Try
                        Try
                            newDPT.DptApptId = Space(10)
                            ' Padding gives at least 10 characters. Longer IDs are kept whole, not
                            ' cut.
                            If (ROW.Cells("colapptid").Value) IsNot Nothing Then newDPT.DptApptId = ROW.Cells("colapptid").Value.ToString.Trim().PadRight(10)
                        Catch ex As Exception

                        End Try
                        ' A row whose rebuilt record matches its original on every compared field
                        ' is dropped, so re-saving an unchanged grid collects nothing.
                        If Not DPTDirty(newDPT, currentDPT) Then Continue For
                        ' ValidateData reports the message and the name of the offending column.
                        ' If that name maps to no column, focus goes to the row's status cell.
                        If Not ValidateData(newDPT, strMessage, strErrColumn) Then
                            Dim ndx As Integer = ColumnIndex(strErrColumn)
                            If ndx >= 0 Then
                                _curCell = .Rows(_rowindex).Cells(ndx)
                            Else
                                _curCell = .Rows(_rowindex).Cells("colStatus")
                            End If

                            GoTo HandleError
                        End If
                    End If

                    ' The array grows one slot at a time. With count = 1 and length 1, it is
                    ' resized to two slots before the second record is stored.
                    If purgedDPTs.Length <= count Then ReDim Preserve purgedDPTs(count)
                    purgedDPTs(count) = newDPT
                    count += 1
                End If
            Next
        End With

        ' The first slot is filled only when at least one record was collected, so an untouched
        ' first slot means nothing changed.
        If purgedDPTs(0).DptStatus Is Nothing Then
            MessageBox.Show("No changes to save", "Preparing Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            _tempPERSTransData = purgedDPTs
            Return True
        End If

HandleError:
        ' Reached only through GoTo. _curCell by then holds the cell chosen for focus, or the last
        ' cell read when the year failed.
        DisplayStatus(strMessage)
        ' Each sentence break written with two spaces becomes a line break, so "A.  B." shows on
        ' two lines.
        MessageBox.Show(strMessage.Replace(".  ", "." & vbCrLf), "Preparing Data", MessageBoxButtons.OK, MessageBoxIcon.Error)
        qgRetTrans.CurrentCell = _curCell
        Return False

    End Function

    ''' <summary>
    ''' Always 0, so every record from NewDpt starts at sequence 0 until colSeqNo overrides it.
    ''' </summary>
    Private Function GetNewSeqNo() As Integer
        Return 0
    End Function
    ''' <summary>
    ''' Builds a blank record for the current employee with empty strings, zero amounts and the
    ''' report month and year. GetSaveData then overwrites the fields it fills from the grid.
    ''' </summary>
    Private Function NewDpt() As D_PERS_TRANS
        Dim iNewSeqNo As Integer = GetNewSeqNo()
        newDPT = New D_PERS_TRANS
        newDPT.Tag = "New"
        newDPT.DptSeqNo = iNewSeqNo
        newDPT.DptAuditDate = TELTANORDateTimePicker.ZERO_DATE
        newDPT.DptAuditId = ""
        newDPT.DptBoContCode = ""
        newDPT.DptDiNo = _CurrentEmployee.District
        newDPT.DptPersCoverageCode = ""
        newDPT.DptRepMonth = Me.Month

        iNewSeqNo = 0
        ' If the year box does not parse, the year comes from 0.
        Int32.TryParse(qtxtYear.Text, iNewSeqNo)
        newDPT.DptRepYear = CoreRoutines.GetFixedLengthString(Strings.Right(iNewSeqNo.ToString, 2), 2, "0"c, False)

        newDPT.DptRetContCode = ""
        newDPT.DptRetPayCode = ""
        newDPT.DptServMonth = ""
        newDPT.DptServYear = ""
        newDPT.DptSsn = _CurrentEmployee.SSN
        newDPT.DptSsn0 = "0"
        newDPT.DptSsn02 = "0"
        newDPT.DptSsn2 = _CurrentEmployee.SSN
        ' "new" and the "New" tag mark a record not yet taken from a grid row. GetSaveData
        ' replaces both.
        newDPT.DptStatus = "new"
        newDPT.DptWorkSched = ""
        newDPT.DptWrNo = ""
        newDPT.DptWrNo2 = ""
        newDPT.DptAuditTime = 0

        newDPT.DptBoContAmt = 0
        newDPT.DptRetBaseSalary = 0
        newDPT.DptRetContAmt = 0
        newDPT.DptRetGross = 0
        newDPT.DptRetRate = 0
        newDPT.DptSurvBen = 0
        newDPT.DptUnits = 0
        newDPT.DptExtValidFlag = ""
        newDPT.DptServBegDate = Nothing
        newDPT.DptServEndDate = Nothing
        newDPT.DptPuContAmt = 0.0
        newDPT.DptMiscFlags = ""
        newDPT.DptScCat = ""
        newDPT.DptScType = ""
        newDPT.DptApptId = ""
        Return newDPT
    End Function
    ''' <summary>
    ''' Returns True at the first field that differs. Core fields are compared exactly. The extended
    ''' fields are compared after trimming, so "AB" and "AB  " count as equal.
    ''' </summary>
    Private Function DPTDirty(dpt As D_PERS_TRANS, DptOriginal As D_PERS_TRANS) As Boolean

        If dpt.DptBoContAmt <> DptOriginal.DptBoContAmt Then Return True
        If dpt.DptBoContCode <> DptOriginal.DptBoContCode Then Return True
        If dpt.DptDiNo <> DptOriginal.DptDiNo Then Return True
        If dpt.DptPersCoverageCode <> DptOriginal.DptPersCoverageCode Then Return True
        If dpt.DptRepMonth <> DptOriginal.DptRepMonth Then Return True
        If dpt.DptRepYear <> DptOriginal.DptRepYear Then Return True
        If dpt.DptRetBaseSalary <> DptOriginal.DptRetBaseSalary Then Return True
        If dpt.DptRetContAmt <> DptOriginal.DptRetContAmt Then Return True
        If dpt.DptRetContCode <> DptOriginal.DptRetContCode Then Return True
        If dpt.DptRetGross <> DptOriginal.DptRetGross Then Return True
        If dpt.DptRetPayCode <> DptOriginal.DptRetPayCode Then Return True
        If dpt.DptRetRate <> DptOriginal.DptRetRate Then Return True
        If dpt.DptSeqNo <> DptOriginal.DptSeqNo Then Return True
        If dpt.DptServMonth <> DptOriginal.DptServMonth Then Return True
        If dpt.DptServYear <> DptOriginal.DptServYear Then Return True
        If dpt.DptSsn <> DptOriginal.DptSsn Then Return True
        If dpt.DptSsn0 <> DptOriginal.DptSsn0 Then Return True
        If dpt.DptSsn02 <> DptOriginal.DptSsn02 Then Return True
        If dpt.DptSsn2 <> DptOriginal.DptSsn2 Then Return True
        If dpt.DptStatus <> DptOriginal.DptStatus Then Return True
        If dpt.DptSurvBen <> DptOriginal.DptSurvBen Then Return True
        If dpt.DptUnits <> DptOriginal.DptUnits Then Return True
        If dpt.DptWorkSched <> DptOriginal.DptWorkSched Then Return True
        If dpt.DptWrNo <> DptOriginal.DptWrNo Then Return True
        If dpt.DptWrNo2 <> DptOriginal.DptWrNo2 Then Return True

        ' The extended fields count toward a change only on a QDBI server or with the
        ' USERSEC_DPTRECVH permission. Otherwise, edits to dates, SC type or category, flags, the
        ' PU amount or the appointment ID alone do not make a row dirty.
        If EntryPoint._MySocketProxy.ServerDataType.Trim() = "QDBI" Then
            If Trim(dpt.DptExtValidFlag) <> Trim(DptOriginal.DptExtValidFlag) Then Return True
            If Not dpt.DptServBegDate = DptOriginal.DptServBegDate Then Return True
            If Not dpt.DptServEndDate = DptOriginal.DptServEndDate Then Return True
            If Trim(dpt.DptScType) <> Trim(DptOriginal.DptScType) Then Return True
            If Trim(dpt.DptScCat) <> Trim(DptOriginal.DptScCat) Then Return True
            If Trim(dpt.DptMiscFlags) <> Trim(DptOriginal.DptMiscFlags) Then Return True
            If dpt.DptPuContAmt <> DptOriginal.DptPuContAmt Then Return True
            If Trim(dpt.DptApptId) <> Trim(DptOriginal.DptApptId) Then Return True
        ElseIf UserSecurityManager.USERSEC_DPTRECVH.Enabled Then
            If Trim(dpt.DptExtValidFlag) <> Trim(DptOriginal.DptExtValidFlag) Then Return True
            If Not dpt.DptServBegDate = DptOriginal.DptServBegDate Then Return True
            If Not dpt.DptServEndDate = DptOriginal.DptServEndDate Then Return True
            If Trim(dpt.DptScType) <> Trim(DptOriginal.DptScType) Then Return True
            If Trim(dpt.DptScCat) <> Trim(DptOriginal.DptScCat) Then Return True
            If Trim(dpt.DptMiscFlags) <> Trim(DptOriginal.DptMiscFlags) Then Return True
            If dpt.DptPuContAmt <> DptOriginal.DptPuContAmt Then Return True
            If Trim(dpt.DptApptId) <> Trim(DptOriginal.DptApptId) Then Return True
        End If

        ' Every compared field matched, so the row is treated as unchanged.
        Return False

    End Function
#End Region

End Class
