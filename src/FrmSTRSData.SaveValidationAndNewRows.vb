' Turns the edited rows of the qgRetTrans grid into an array of D_STRS_TRANS records for saving,
' checking each row and stopping at the first one that fails. Each grid row holds its loaded
' record in Tag, and the blank entry row has none. GetRecordsForSave builds a fresh record from
' each row's cell text through NewDst and compares it with the Tag record using DPTDirty, so only
' changed rows are collected. Rows the user adds are seeded through InitNewRow, which also uses
' NewDst. RowEnter enables the clear-row button only for records whose Tag reads "New", and the
' inactive checkbox stores its state before reloading the fields.
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

Partial Class FrmSTRSData
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies qchkInactive.Checked and is set before LoadStrsTransFields is called.
    ''' </summary>
    Dim _ShowInactive As Boolean
    ''' <summary>
    ''' Set to True only when GetRecordsForSave finds an error and was asked to display it.
    ''' </summary>
    Dim _HadErrorOnRecordsSave As Boolean

#Region "Save Validations"
    ''' <summary>
    ''' Walks every grid row and returns the records to save. Rows are skipped when they have no
    ''' Tag, when their loaded record already has status "I", when RowHasValue finds nothing
    ''' entered, or when DPTDirty finds no change. The array starts with one empty slot, so a form
    ''' with nothing to save returns a one-element array holding Nothing. On the first error the
    ''' loop stops, and the array holds only the rows collected before the failing row.
    ''' </summary>
    Private Function GetRecordsForSave(ByVal DisplayErrorMessage As Boolean) As Databases.RETSYS.D_STRS_TRANS()

        ' ValidateData fills strgErrorDescC with a column name that is looked up through
        ' ColumnIndex and fills strgErrorDescR with its message. strgErrorDescRW holds the text
        ' that is finally shown.
        Dim strgErrorDescC As String = ""
        Dim strgErrorDescR As String = ""
        Dim strgErrorDescRW As String = ""
        ' Declared with upper bound 0, so slot 0 exists before any record is found and is filled
        ' by the first record.
        Dim AryDST(0) As Databases.RETSYS.D_STRS_TRANS
        Dim oDST As Databases.RETSYS.D_STRS_TRANS
        Dim oDSTOriginal As Databases.RETSYS.D_STRS_TRANS
        Dim intRow As Integer = -1
        Dim intCount As Integer
        Dim intRecord As Integer
        Dim blnErrorFound As Boolean
        Dim dblAmount As Double
        Dim intAmount As Integer
        Dim dtmDate As Date
        ' Tracks the cell examined last, so that when an error occurs the grid focus moves to the
        ' cell that caused it.
        Dim DataCell As DataGridViewCell = Nothing

        With qgRetTrans

            ' Commits any cell still being edited, so that the Value properties read below include
            ' the user's latest typing.
            .EndEdit()

            ' Moves the current cell onto the row's status column before reading. Any exception
            ' from this is ignored so that the save can still proceed.
            If .CurrentCell IsNot Nothing Then
                Try
                    If .CurrentCell.ColumnIndex <> .Columns("colStatus").Index Then
                        .CurrentCell = .Rows(.CurrentCell.RowIndex).Cells("colStatus")
                    End If
                Catch ex As Exception

                    'ignore this exception

                End Try
            End If

            For Each R As DataGridViewRow In .Rows

                'the blank entry row carries no record and has nothing to save
                If R.Tag Is Nothing Then Continue For

                'find empty cell and assign value
                For Each c As DataGridViewCell In R.Cells

                    ' Writes "" into any empty cell of the grid itself, so that every later
                    ' .Value.ToString call on this row has a value to work on.
                    If c.Value Is Nothing Then

                        c.Value = ""

                    End If

                Next
                intRow = R.Index

                ' The Tag record is the baseline that DPTDirty compares against, and it is the
                ' source of the SSN fields.
                oDSTOriginal = R.Tag

                ' A record loaded with status "I" is never collected again, whatever has been
                ' typed into its row since.
                If oDSTOriginal.DstStatus <> "I" Then
                    If RowHasValue(R.Index) Then

                        ' Starts from NewDst defaults, so any field whose cell fails to parse
                        ' keeps its default. The "temp" Tag replaces the "New" that NewDst sets.
                        oDST = NewDst()
                        oDST.Tag = "temp"

                        intAmount = 0
                        DataCell = R.Cells("colSeqNo")

                        ' If the sequence cell does not parse, DstSeqNo stays at the value from
                        ' GetNewSeqNo, which is 0.
                        If Integer.TryParse(DataCell.Value.ToString, intAmount) Then
                            oDST.DstSeqNo = intAmount

                        End If

                        ' A grid status of "New" (in any case) is saved as "A". Any other status
                        ' is upper-cased and trimmed, so " i" becomes "I".
                        If R.Cells("colStatus").Value.ToString.ToUpper = "NEW" Then
                            oDST.DstStatus = "A"
                        Else
                            oDST.DstStatus = Trim(R.Cells("colStatus").Value.ToString.ToUpper)
                        End If

                        ' A row marked "I" takes its fields from the original record through
                        ' FillDstFromOrig. It then skips the field checks and the DPTDirty test
                        ' and goes straight into the array.
                        If Trim(oDST.DstStatus) = "I" Then

                            FillDstFromOrig(oDSTOriginal, oDST, True)

                        Else

                            ' The member, account, pay, contribution and class codes each go
                            ' through GetFixedLengthString with width 2 and fill character "0".
                            oDST.DstMembCode = CoreRoutines.GetFixedLengthString(R.Cells("colMembCode").Value.ToString.Trim, 2, "0"c, False)
                            oDST.DstRetAcctCode = CoreRoutines.GetFixedLengthString(R.Cells("colRetAcctCode").Value.ToString.Trim, 2, "0"c, False)

                            ' The cell was already turned from Nothing into "" above, so a blank
                            ' cell here sets the field to "" and replaces the Space(4) default
                            ' from NewDst.
                            If R.Cells("colExpectedPay").Value IsNot Nothing Then
                                oDST.DstExpectPayPeriod = R.Cells("colExpectedPay").Value.ToString.Trim
                            End If
                            DataCell = R.Cells("colExpectedPay")
                            ' The four coded fields follow the same access rule. A Required field
                            ' that is blank, or a Disallowed field that is not blank, ends the
                            ' whole row loop with "<header> Required" or "<header> Not Allowed".
                            ' Exit For leaves the row loop, because the cell loop has already
                            ' finished.
                            If UserSecurityManager.USERSEC_PRSTRS.ExpectedPayAccess = UserSecurityManager.USERSEC_PRSTRS.FieldAccess.Required Then
                                If oDST.DstExpectPayPeriod.Trim = "" Then
                                    strgErrorDescRW = DataCell.OwningColumn.HeaderText & " Required"
                                    blnErrorFound = True
                                    Exit For
                                End If
                            End If
                            If UserSecurityManager.USERSEC_PRSTRS.ExpectedPayAccess = UserSecurityManager.USERSEC_PRSTRS.FieldAccess.Disallowed Then
                                If oDST.DstExpectPayPeriod.Trim <> "" Then
                                    strgErrorDescRW = DataCell.OwningColumn.HeaderText & " Not Allowed"
                                    blnErrorFound = True
                                    Exit For
                                End If
                            End If

                            If R.Cells("colServiceType").Value IsNot Nothing Then
                                oDST.DstServiceType = R.Cells("colServiceType").Value.ToString.Trim
                            End If
                            DataCell = R.Cells("colServiceType")
                            If UserSecurityManager.USERSEC_PRSTRS.ServiceTypeAccess = UserSecurityManager.USERSEC_PRSTRS.FieldAccess.Required Then
                                If oDST.DstServiceType.Trim = "" Then
                                    strgErrorDescRW = DataCell.OwningColumn.HeaderText & " Required"
                                    blnErrorFound = True
                                    Exit For
                                End If
                            End If
                            If UserSecurityManager.USERSEC_PRSTRS.ServiceTypeAccess = UserSecurityManager.USERSEC_PRSTRS.FieldAccess.Disallowed Then
                                If oDST.DstServiceType.Trim <> "" Then
                                    strgErrorDescRW = DataCell.OwningColumn.HeaderText & " Not Allowed"
                                    blnErrorFound = True
                                    Exit For
                                End If
                            End If

                            If R.Cells("colEarningType").Value IsNot Nothing Then
                                oDST.DstEarningsType = R.Cells("colEarningType").Value.ToString.Trim
                            End If
                            DataCell = R.Cells("colEarningType")
                            If UserSecurityManager.USERSEC_PRSTRS.EarningsTypeAccess = UserSecurityManager.USERSEC_PRSTRS.FieldAccess.Required Then
                                If oDST.DstEarningsType.Trim = "" Then
                                    strgErrorDescRW = DataCell.OwningColumn.HeaderText & " Required"
                                    blnErrorFound = True
                                    Exit For
                                End If
                            End If
                            If UserSecurityManager.USERSEC_PRSTRS.EarningsTypeAccess = UserSecurityManager.USERSEC_PRSTRS.FieldAccess.Disallowed Then
                                If oDST.DstEarningsType.Trim <> "" Then
                                    strgErrorDescRW = DataCell.OwningColumn.HeaderText & " Not Allowed"
                                    blnErrorFound = True
                                    Exit For
                                End If
                            End If

                            If R.Cells("colTimeBase").Value IsNot Nothing Then
                                oDST.DstTimeBase = R.Cells("colTimeBase").Value.ToString.Trim
                            End If
                            DataCell = R.Cells("colTimeBase")
                            If UserSecurityManager.USERSEC_PRSTRS.TimeBaseAccess = UserSecurityManager.USERSEC_PRSTRS.FieldAccess.Required Then
                                If oDST.DstTimeBase.Trim = "" Then
                                    strgErrorDescRW = DataCell.OwningColumn.HeaderText & " Required"
                                    blnErrorFound = True
                                    Exit For
                                End If
                            End If
                            If UserSecurityManager.USERSEC_PRSTRS.TimeBaseAccess = UserSecurityManager.USERSEC_PRSTRS.FieldAccess.Disallowed Then
                                If oDST.DstTimeBase.Trim <> "" Then
                                    strgErrorDescRW = DataCell.OwningColumn.HeaderText & " Not Allowed"
                                    blnErrorFound = True
                                    Exit For
                                End If
                            End If

                            ' Each numeric cell is parsed as a Double, and the property is set
                            ' only on success. A blank or non-numeric cell leaves the NewDst
                            ' default rather than raising an error.
                            dblAmount = 0
                            DataCell = R.Cells("colUnits")
                            If Double.TryParse(DataCell.Value.ToString, dblAmount) Then
                                oDST.DstUnits = dblAmount
                            End If

                            dblAmount = 0
                            DataCell = R.Cells("colRetBaseSalary")
                            If Double.TryParse(DataCell.Value.ToString, dblAmount) Then
                                oDST.DstRetBaseSalary = dblAmount
                            End If
                            oDST.DstRetPayCode = CoreRoutines.GetFixedLengthString(R.Cells("colRetPayCode").Value.ToString.Trim, 2, "0"c, False)

                            dblAmount = 0
                            DataCell = R.Cells("colRetGross")
                            If Double.TryParse(DataCell.Value.ToString, dblAmount) Then
                                oDST.DstRetGross = dblAmount
                            End If

                            dblAmount = 0
                            DataCell = R.Cells("colRetRate")
                            If Double.TryParse(DataCell.Value.ToString, dblAmount) Then
                                oDST.DstRetRate = dblAmount
                            End If
                            oDST.DstRetContCode = CoreRoutines.GetFixedLengthString(R.Cells("colRetContCode").Value.ToString.Trim, 2, "0"c, False)
                            dblAmount = 0
                            DataCell = R.Cells("colRetContAmt")
                            If Double.TryParse(DataCell.Value.ToString, dblAmount) Then
                                oDST.DstRetContAmt = dblAmount
                            End If
                            dblAmount = 0
                            DataCell = R.Cells("colBoContRate")
                            If Double.TryParse(DataCell.Value.ToString, dblAmount) Then
                                oDST.DstBoContRate = dblAmount
                            End If
                            dblAmount = 0
                            DataCell = R.Cells("colBoContAmt")
                            If Double.TryParse(DataCell.Value.ToString, dblAmount) Then
                                oDST.DstBoContAmt = dblAmount
                            End If
                            dblAmount = 0
                            DataCell = R.Cells("colCcBaseHours")
                            If Double.TryParse(DataCell.Value.ToString, dblAmount) Then
                                oDST.DstCcBaseHours = dblAmount
                            End If
                            dblAmount = 0
                            DataCell = R.Cells("colHoursPerDay")
                            If Double.TryParse(DataCell.Value.ToString, dblAmount) Then
                                oDST.DstHoursPerDay = dblAmount
                            End If
                            oDST.DstCcClassCode = CoreRoutines.GetFixedLengthString(R.Cells("colCcClassCode").Value.ToString.Trim, 2, "0"c, False)

                            ' Both service dates are mandatory. Blank or unparsable text stops the
                            ' save with "<header> Date needed" and places focus on that cell.
                            dtmDate = TELTANORDateTimePicker.ZERO_DATE
                            DataCell = R.Cells("colServBeganDate")
                            If Date.TryParse(DataCell.Value.ToString, dtmDate) Then
                                oDST.DstServBeganDate = dtmDate
                            Else
                                strgErrorDescRW = DataCell.OwningColumn.HeaderText & " Date needed"
                                blnErrorFound = True
                                Exit For
                            End If

                            dtmDate = TELTANORDateTimePicker.ZERO_DATE
                            DataCell = R.Cells("colServEndedDate")
                            If Date.TryParse(DataCell.Value.ToString, dtmDate) Then
                                oDST.DstServEndedDate = dtmDate
                            Else
                                strgErrorDescRW = DataCell.OwningColumn.HeaderText & " Date needed"
                                blnErrorFound = True
                                Exit For
                            End If

                            ' A numeric work number goes through GetFixedLengthString with width 8
                            ' and fill "0". If the typed text was shorter than 8 characters, the
                            ' result is written back to the cell so the grid shows the stored
                            ' form. Blank or non-numeric text leaves DstWrNo at "" because
                            ' IsNumeric("") is False.
                            If R.Cells("colWrNo").Value IsNot Nothing Then
                                If IsNumeric(Trim(R.Cells("colWrNo").Value.ToString)) Then
                                    oDST.DstWrNo = CoreRoutines.GetFixedLengthString(Trim(R.Cells("colWrNo").Value.ToString), 8, "0"c, False)

                                    If Trim(R.Cells("colWrNo").Value.ToString).Length < 8 Then
                                        R.Cells("colWrNo").Value = oDST.DstWrNo

                                    End If

                                End If

                            End If
                            ' Audit fields are cleared. DPTDirty does not compare them, so they
                            ' never make a row count as changed.
                            oDST.DstAuditId = ""
                            oDST.DstAuditDate = TELTANORDateTimePicker.ZERO_DATE
                            oDST.DstAuditTime = 0
                            oDST.DstDiNo = _CurrentEmployee.District
                            oDST.DstRepMonth = MonthID()
                            ' Only the last two characters of the year box are kept. For example,
                            ' a four-character year keeps its final two digits.
                            oDST.DstRepYear = CoreRoutines.GetFixedLengthString(Strings.Right(qtxtYear.Text.Trim, 2), 2, "0"c, False)
                            ' The SSN fields come from the loaded record, so in this path they
                            ' never differ when DPTDirty compares them.
                            oDST.DstSsn = oDSTOriginal.DstSsn
                            oDST.DstSsn0 = oDSTOriginal.DstSsn0
                            oDST.DstSsn02 = oDSTOriginal.DstSsn02
                            oDST.DstSsn2 = oDSTOriginal.DstSsn2

                            Try
                                ' The extended fields are used only when the server data type is
                                ' "QDBI" or DSTRECVH security is enabled, which is the same test
                                ' used in DPTDirty and RowHasValue. The rates are typed as
                                ' percentages and stored as fractions, so 7.5 becomes 0.075. The
                                ' flag is "**" in extended mode and two spaces otherwise. Any
                                ' exception in this block is ignored.
                                If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" OrElse UserSecurityManager.USERSEC_DSTRECVH.Enabled Then
                                    dblAmount = 0
                                    DataCell = R.Cells("colRetRateNew")
                                    If Double.TryParse(DataCell.Value.ToString, dblAmount) Then
                                        Try
                                            oDST.DstRetRateNew = dblAmount / 100
                                        Catch ex As Exception

                                            oDST.DstRetRateNew = 0

                                        End Try
                                    End If

                                    dblAmount = 0
                                    DataCell = R.Cells("colBoContRateNew")
                                    If Double.TryParse(DataCell.Value.ToString, dblAmount) Then
                                        Try
                                            oDST.DstBoContRateNew = dblAmount / 100
                                        Catch ex As Exception

                                            oDST.DstBoContRateNew = 0

                                        End Try
                                    End If
                                    oDST.DstExtValidFlag = "**"

                                Else
                                    oDST.DstExtValidFlag = Space(2)

                                End If
                            Catch ex As Exception

                                'ignore this exception

                            End Try

                            ' An unchanged row is skipped by Continue For and never enters the
                            ' array. A changed row must pass ValidateData. When it fails, focus
                            ' goes to the column that ValidateData named, or to the status cell
                            ' when ColumnIndex returns a negative index.
                            If DPTDirty(oDST, oDSTOriginal) = True Then
                                If Not ValidateData(oDST, strgErrorDescR, strgErrorDescC) Then
                                    intCount = ColumnIndex(strgErrorDescC)
                                    If intCount >= 0 Then
                                        DataCell = .Rows(intRow).Cells(intCount)
                                    Else
                                        DataCell = .Rows(intRow).Cells("colStatus")
                                    End If

                                    strgErrorDescRW = strgErrorDescR
                                    blnErrorFound = True
                                    Exit For
                                End If
                            Else
                                Continue For
                            End If

                        End If

                        ' The array grows one slot at a time with ReDim Preserve, so the records
                        ' keep their grid order.
                        If AryDST.Length <= intRecord Then
                            ReDim Preserve AryDST(intRecord)
                        End If

                        AryDST(intRecord) = oDST
                        intRecord += 1

                    End If

                End If

            Next

        End With

        ' Errors are reported only when the caller asks. The status bar shows the message on one
        ' line, while the message box breaks it after each ".  " and the grid focus moves to the
        ' offending cell.
        If blnErrorFound Then
            If DisplayErrorMessage Then
                DisplayStatus(Replace(strgErrorDescRW, vbCrLf, " "))
                MessageBox.Show(strgErrorDescRW.Replace(".  ", "." & vbCrLf), "Preparing Data", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                qgRetTrans.CurrentCell = DataCell
                _HadErrorOnRecordsSave = True
            End If
        End If

        Return AryDST
    End Function
#End Region

    ''' <summary>
    ''' Always returns 0, so each record built by NewDst starts with sequence number 0.
    ''' </summary>
    Private Function GetNewSeqNo() As Integer

        Return 0

    End Function

    ''' <summary>
    ''' Records the checkbox state first, because LoadStrsTransFields runs right after the change.
    ''' </summary>
    Private Sub QchkInactive_CheckedChanged(sender As Object, e As EventArgs) Handles qchkInactive.CheckedChanged

        _ShowInactive = qchkInactive.Checked
        LoadStrsTransFields()

    End Sub

    ''' <summary>
    ''' Handling this event stops the grid from showing its default error dialog when a cell value
    ''' cannot be formatted or parsed. Cancel is set on every error.
    ''' </summary>
    Private Sub QgRetTrans_DataError(sender As System.Object, e As DataGridViewDataErrorEventArgs) Handles qgRetTrans.DataError

        e.Cancel = True

    End Sub

    ''' <summary>
    ''' The clear-row button is disabled for header indexes below 0 and for the blank entry row.
    ''' Otherwise it is enabled only when the row's record Tag reads "New" in any case, which is the
    ''' Tag that NewDst gives to user-added rows.
    ''' </summary>
    Private Sub QgRetTrans_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles qgRetTrans.RowEnter
        With qgRetTrans
            Dim row As Integer = e.RowIndex

            '===================================================================
            'CLEAR ROW TOOLSTRIP BUTTON: CHECKS A ROW BEFORE ENABLING
            '===================================================================
            If row < 0 OrElse .Rows(row).Tag Is Nothing Then 'check if row is a blank row
                tsbClearRow.Enabled = False
            Else
                Dim oDst As Databases.RETSYS.D_STRS_TRANS = DirectCast(.Rows(row).Tag, Databases.RETSYS.D_STRS_TRANS)
                tsbClearRow.Enabled = (oDst.Tag.ToString.ToUpper = "NEW") 'enable clear button if row was added
            End If
            '===================================================================

        End With

    End Sub

    ''' <summary>
    ''' Fills the row the user just added with default values, through InitNewRow.
    ''' </summary>
    Private Sub QgRetTrans_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles qgRetTrans.UserAddedRow
        InitNewRow(e.Row.Index)
    End Sub
    ''' <summary>
    ''' Builds a record with defaults for the current employee, district, month and year. The four
    ''' coded fields start as Space(4), which DPTDirty treats as equal to "" because it compares
    ''' them after TrimEnd. Unlike GetRecordsForSave, the whole year text is passed to
    ''' GetFixedLengthString rather than its last two characters.
    ''' </summary>
    Private Function NewDst() As Databases.RETSYS.D_STRS_TRANS

        Dim intSeq As Integer
        intSeq = GetNewSeqNo()
        Dim oDST As New Databases.RETSYS.D_STRS_TRANS With {.Tag = "New", .DstSeqNo = intSeq,
                                                            .DstAuditDate = TELTANORDateTimePicker.ZERO_DATE,
                                                            .DstAuditId = "", .DstDiNo = _CurrentEmployee.District,
                                                            .DstMembCode = "", .DstRepMonth = "",
                                                            .DstRepYear = "", .DstRetAcctCode = ""}

        oDST.DstRepMonth = MonthID()
        oDST.DstRepYear = CoreRoutines.GetFixedLengthString(qtxtYear.Text.Trim, 2, "0"c, False)
        oDST.DstRetContCode = ""
        oDST.DstRetPayCode = ""
        oDST.DstServBeganDate = TELTANORDateTimePicker.ZERO_DATE
        oDST.DstServEndedDate = TELTANORDateTimePicker.ZERO_DATE
        ' Both the main SSN fields take the current employee's SSN, and the two middle fields are
        ' "0".
        oDST.DstSsn = _CurrentEmployee.SSN
        oDST.DstSsn0 = "0"
        oDST.DstSsn02 = "0"
        oDST.DstSsn2 = _CurrentEmployee.SSN
        oDST.DstStatus = "New"
        oDST.DstWrNo = ""
        oDST.DstCcClassCode = ""
        oDST.DstExtValidFlag = ""
        oDST.DstBoContRateNew = 0
        oDST.DstRetRateNew = 0
        oDST.DstRetSystem = ""
        oDST.DstExpectPayPeriod = Space(4)
        oDST.DstServiceType = Space(4)
        oDST.DstEarningsType = Space(4)
        oDST.DstTimeBase = Space(4)

        Return oDST

    End Function
#Region "    Support ROUTINES  "
    ''' <summary>
    ''' Returns True at the first field that differs between the rebuilt record and the loaded one.
    ''' Status is compared after Trim, and the four coded fields after TrimEnd, so "AB  " equals
    ''' "AB". Audit fields and DstRetSystem are not compared. The extended flag and rates count only
    ''' in extended mode, and a rate that CDbl cannot convert is treated as unchanged.
    ''' </summary>
    Private Function DPTDirty(ByVal dst As Databases.RETSYS.D_STRS_TRANS, DstOriginal As Databases.RETSYS.D_STRS_TRANS) As Boolean

        If dst.DstBoContRate <> DstOriginal.DstBoContRate Then Return True
        If dst.DstBoContAmt <> DstOriginal.DstBoContAmt Then Return True
        If dst.DstDiNo <> DstOriginal.DstDiNo Then Return True
        If dst.DstMembCode <> DstOriginal.DstMembCode Then Return True
        If dst.DstRetAcctCode <> DstOriginal.DstRetAcctCode Then Return True
        If dst.DstRepMonth <> DstOriginal.DstRepMonth Then Return True
        If dst.DstRepYear <> DstOriginal.DstRepYear Then Return True
        If dst.DstRetBaseSalary <> DstOriginal.DstRetBaseSalary Then Return True
        If dst.DstRetContAmt <> DstOriginal.DstRetContAmt Then Return True
        If dst.DstRetContCode <> DstOriginal.DstRetContCode Then Return True
        If dst.DstRetGross <> DstOriginal.DstRetGross Then Return True
        If dst.DstRetPayCode <> DstOriginal.DstRetPayCode Then Return True
        If dst.DstRetRate <> DstOriginal.DstRetRate Then Return True
        If dst.DstSeqNo <> DstOriginal.DstSeqNo Then Return True
        If dst.DstServBeganDate <> DstOriginal.DstServBeganDate Then Return True
        If dst.DstServEndedDate <> DstOriginal.DstServEndedDate Then Return True
        If dst.DstSsn <> DstOriginal.DstSsn Then Return True
        If dst.DstSsn0 <> DstOriginal.DstSsn0 Then Return True
        If dst.DstSsn02 <> DstOriginal.DstSsn02 Then Return True
        If dst.DstSsn2 <> DstOriginal.DstSsn2 Then Return True
        If Trim(dst.DstStatus) <> Trim(DstOriginal.DstStatus) Then Return True
        If dst.DstUnits <> DstOriginal.DstUnits Then Return True
        If dst.DstWrNo <> DstOriginal.DstWrNo Then Return True
        If dst.DstCcClassCode <> DstOriginal.DstCcClassCode Then Return True
        If dst.DstCcBaseHours <> DstOriginal.DstCcBaseHours Then Return True

        If dst.DstExpectPayPeriod.TrimEnd <> DstOriginal.DstExpectPayPeriod.TrimEnd Then Return True
        If dst.DstServiceType.TrimEnd <> DstOriginal.DstServiceType.TrimEnd Then Return True
        If dst.DstEarningsType.TrimEnd <> DstOriginal.DstEarningsType.TrimEnd Then Return True
        If dst.DstTimeBase.TrimEnd <> DstOriginal.DstTimeBase.TrimEnd Then Return True

        If dst.DstHoursPerDay <> DstOriginal.DstHoursPerDay Then Return True

        If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" OrElse UserSecurityManager.USERSEC_DSTRECVH.Enabled Then


            If dst.DstExtValidFlag <> DstOriginal.DstExtValidFlag Then Return True

            Try
                If CDbl(dst.DstRetRateNew) <> CDbl(DstOriginal.DstRetRateNew) Then Return True
            Catch ex As Exception

                'ignore this exception

            End Try
            Try
                If CDbl(dst.DstBoContRateNew) <> CDbl(DstOriginal.DstBoContRateNew) Then Return True
            Catch ex As Exception

                'ignore this exception

            End Try

        End If

        Return False
    End Function
    ''' <summary>
    ''' Reports whether any tracked cell of the row holds user input, returning True at the first
    ''' match. There are 22 column names normally and 25 in extended mode. The status cell counts
    ''' only when it is editable and reads "I". Dates count only when they parse and are not the
    ''' zero date. Every other column counts for any non-blank text, so a units cell of "0" already
    ''' makes the row count.
    ''' </summary>
    Private Function RowHasValue(ByVal row As Integer) As Boolean

        ' An upper bound of 21 gives 22 slots, and ReDim to 24 gives 25. The ReDim does not need
        ' Preserve because the slots are filled only afterwards.
        Dim strgColNames(21) As String
        If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" OrElse UserSecurityManager.USERSEC_DSTRECVH.Enabled Then
            ReDim strgColNames(24)
        End If
        strgColNames(0) = "colStatus"
        strgColNames(1) = "colMembCode"
        strgColNames(2) = "colRetAcctCode"
        strgColNames(3) = "colUnits"
        strgColNames(4) = "colRetBaseSalary"
        strgColNames(5) = "colRetPayCode"
        strgColNames(6) = "colRetGross"
        strgColNames(7) = "colRetRate"
        strgColNames(8) = "colRetContCode"
        strgColNames(9) = "colRetContAmt"
        strgColNames(10) = "colBoContRate"
        strgColNames(11) = "colBoContAmt"
        strgColNames(12) = "colServBeganDate"
        strgColNames(13) = "colServEndedDate"
        strgColNames(14) = "colWrNo"
        strgColNames(15) = "colCcClassCode"
        strgColNames(16) = "colCcBaseHours"
        strgColNames(17) = "colHoursPerDay"
        strgColNames(18) = "colExpectedPay"
        strgColNames(19) = "colServiceType"
        strgColNames(20) = "colEarningType"
        strgColNames(21) = "colTimeBase"

        If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" OrElse UserSecurityManager.USERSEC_DSTRECVH.Enabled Then
            strgColNames(22) = "colRetRateNew"
            strgColNames(23) = "colBoContRateNew"
            strgColNames(24) = "colRetSystem"
        End If

        Dim c As DataGridViewCell

        With qgRetTrans

            For Each column In strgColNames

                c = .Rows(row).Cells(column)

                Select Case column

                    ' Status text other than "I", or a read-only status cell, moves on to the next
                    ' column instead of counting.
                    Case "colStatus"
                        If Not c.ReadOnly Then
                            If c.Value IsNot Nothing AndAlso c.Value.ToString.Trim = "I" Then
                                'a row marked with status 'I' counts as having a value
                            Else
                                Continue For
                            End If
                        Else
                            Continue For
                        End If
                    Case "colServBeganDate", "colServEndedDate"
                        If IsDate(c.Value) AndAlso Not isZeroDate(c.Value) Then
                            Exit Select
                        Else
                            Continue For
                        End If
                    Case Else
                        If c.Value IsNot Nothing AndAlso c.Value.ToString.Trim <> "" Then
                            Exit Select
                        Else
                            Continue For
                        End If
                End Select
                ' Reached only through Exit Select, which happens when the current column holds a
                ' value.
                Return True
            Next
        End With
        Return False
    End Function
    ''' <summary>
    ''' Builds a default record and passes it to LoadStrsTransField with the new row index and True.
    ''' DstSeqNo is assigned from GetNewSeqNo a second time, which still gives 0.
    ''' </summary>
    Private Sub InitNewRow(ByVal row As Integer)

        Dim oDst As Databases.RETSYS.D_STRS_TRANS = NewDst()

        oDst.DstSeqNo = GetNewSeqNo()

        LoadStrsTransField(row, oDst, True)


    End Sub

#End Region


End Class
