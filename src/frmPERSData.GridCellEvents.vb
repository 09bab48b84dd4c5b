' Handles the cell events of the qgRetTrans grid on frmPERSData. When a cell edit ends, the cell's
' value is reformatted according to its column name: codes are zero-padded, amounts get two
' decimals, statuses are checked against a fixed list and dates are rewritten. A value that fails
' its column's check is blanked. While a cell is edited, the dirty-state handler compares its
' value with the original on the row's D_PERS_TRANS tag to set _IsDirty and relabel new rows.
' Ending an edit and leaving a cell both fill an empty colBoContCode from colRetContCode plus ten.
Imports System.Data.OleDb
Imports TELTANORSystem.MasterData
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase.GeneralMaintenance
Imports TELTANORSystem.TELTANORNetBase


Partial Friend Class frmPERSData
    Inherits System.Windows.Forms.Form

#Region " Global variables "

#End Region

# Region " Grid Methods and Events"

    ''' <summary>
    ''' Normalises the value just typed into a cell, choosing the rule by the owning column's name
    ''' rather than its index. Any value that cannot be parsed is replaced by an empty string, so
    ''' the grid never keeps text it cannot reformat. The outer Try discards any error.
    ''' </summary>
    Private Sub qgRetTrans_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRetTrans.CellEndEdit
        Dim iRow As Integer = e.RowIndex
        Dim iCol As Integer = e.ColumnIndex
        Dim dcCell As DataGridViewCell = Me.qgRetTrans.Rows(iRow).Cells(iCol)


        Try
            ' Column names not listed fall to Case Else and are left as typed. Every branch then
            ' reaches the EndEdit at the bottom.
            Select Case dcCell.OwningColumn.Name
                Case "colRetContCode"
                    If IsNumeric(dcCell.Value) Then
                        Dim ValCont As Integer
                        Try
                            ' CInt rounds a fractional numeric string rather than rejecting it. A
                            ' value too large for Integer is mapped to -1 so that it is blanked by
                            ' the negative check below.
                            ValCont = CInt(dcCell.Value)
                        Catch ex As OverflowException
                            ValCont = -1
                        End Try
                        If ValCont < 0 Then
                            dcCell.Value = ""
                            Me.qgRetTrans.EndEdit()
                            Exit Select
                        End If
                        ' Only an empty or non-numeric colBoContCode is filled, so a code the user
                        ' entered is never overwritten. Example: colRetContCode 3 gives 13, which
                        ' is passed to GetFixedLengthString with length 2 and fill character '0'.
                        If Not IsNumeric(Me.qgRetTrans.Rows(iRow).Cells("colBoContCode").Value) Then
                            ValCont += 10
                            Me.qgRetTrans.Rows(iRow).Cells("colBoContCode").Value = CoreRoutines.GetFixedLengthString(ValCont.ToString, 2, "0"c, False)
                        End If
                    ElseIf Not IsNumeric(dcCell.Value) Then
                        dcCell.Value = ""
                    End If

                Case "colStatus"
                    If dcCell.Value Is Nothing Then
                        dcCell.Value = ""
                        Exit Select
                    End If
                    ' Accepted statuses are A, I, X1, X2 and X3, compared after trimming and
                    ' upper-casing, so "x1" is accepted. The stored value is upper-cased but not
                    ' trimmed.
                    If dcCell.Value.ToString.ToUpper.Trim = "A" OrElse _
                        dcCell.Value.ToString.ToUpper.Trim = "I" OrElse _
                        dcCell.Value.ToString.ToUpper.Trim = "X1" OrElse _
                        dcCell.Value.ToString.ToUpper.Trim = "X2" OrElse _
                        dcCell.Value.ToString.ToUpper.Trim = "X3" Then

                        dcCell.Value = dcCell.Value.ToString.ToUpper
                    Else

                        dcCell.Value = ""

                    End If

                ' IsNumeric screens out text first, and TryParse then gives the Double to format.
                ' Example: 5 becomes "5.00" and .5 becomes "0.50" under "##0.00".
                Case "colUnits"

                    If Not IsNumeric(dcCell.Value) Then
                        dcCell.Value = ""
                        Exit Select
                    End If
                    Try
                        Dim valContNum As Double
                        If Double.TryParse(dcCell.Value.ToString, valContNum) = True Then
                            dcCell.Value = Format(valContNum, "##0.00")
                        Else
                            dcCell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try

                Case "colRetRate"

                    If Not IsNumeric(dcCell.Value) Then
                        dcCell.Value = ""
                        Exit Select
                    End If
                    Try
                        Dim valContNum As Double
                        If Double.TryParse(dcCell.Value.ToString, valContNum) = True Then
                            ' Zero and negative rates collapse to the literal "0" instead of
                            ' "0.00". Example: 7.125 becomes "7.13".
                            If valContNum <= 0 Then
                                dcCell.Value = "0"
                            Else
                                dcCell.Value = Format(valContNum, "0.00")
                            End If
                        Else
                            dcCell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try



                Case "colSurvBen"

                    If Not IsNumeric(dcCell.Value) Then
                        dcCell.Value = ""
                        Exit Select
                    End If
                    Try
                        Dim valContNum As Double
                        If Double.TryParse(dcCell.Value.ToString, valContNum) = True Then
                            dcCell.Value = Format(valContNum, "0.00")
                        Else
                            dcCell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                ' Unlike the columns above, there is no IsNumeric screen here; nothing and
                ' whitespace are blanked directly. Double.TryParse with its default styles accepts
                ' thousands separators, so a value already shown as "1,234.50" parses again on a
                ' later edit. Example: 1234.5 becomes "1,234.50", and -3 becomes "0".
                Case "colRetBaseSalary"

                    If dcCell.Value Is Nothing = True Then
                        dcCell.Value = ""
                        Exit Select
                    End If
                    If dcCell.Value.ToString.Trim = "" Then
                        dcCell.Value = ""
                        Exit Select
                    End If

                    Try
                        Dim valContNum As Double
                        If Double.TryParse(dcCell.Value.ToString, valContNum) = True Then
                            If valContNum <= 0 Then
                                dcCell.Value = "0"
                            Else
                                dcCell.Value = Format(valContNum, "#,##0.00")
                            End If
                        Else
                            dcCell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                ' These four amount columns share one rule: thousands separators and two decimals,
                ' with negative values kept as negative. Example: 2500 becomes "2,500.00".
                Case "colBoContAmt", "colRetContAmt", "colRetGross", "colPuContAmt"
                    If dcCell.Value Is Nothing = True Then
                        dcCell.Value = ""
                        Exit Select
                    End If
                    If dcCell.Value.ToString.Trim = "" Then
                        dcCell.Value = ""
                        Exit Select
                    End If

                    Try
                        Dim valContNum As Double
                        If Double.TryParse(dcCell.Value.ToString, valContNum) = True Then
                            dcCell.Value = Format(valContNum, "#,##0.00")
                        Else
                            dcCell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try


                ' Integer.TryParse rejects a fractional value such as 2.5 even though IsNumeric
                ' accepts it, so such a value is blanked. Format "00" pads but does not truncate:
                ' 7 becomes "07", while 123 stays "123".
                Case "colRetPayCode", "colBoContCode", "colServMonth"
                    If Not IsNumeric(dcCell.Value) Then
                        dcCell.Value = ""
                        Exit Select
                    End If

                    Try
                        Dim valNum As Integer
                        If Integer.TryParse(dcCell.Value.ToString, valNum) = True Then
                            If valNum < 0 Then
                                dcCell.Value = ""
                            Else
                                dcCell.Value = Format(valNum, "00")
                            End If
                        Else
                            dcCell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try


                ' The year width depends on the server data type reported by
                ' EntryPoint._MySocketProxy. Under "QDBI", 5 becomes "0005"; otherwise it becomes
                ' "05".
                Case "colServYear"
                    If Not IsNumeric(dcCell.Value) Then
                        dcCell.Value = ""
                        Exit Select
                    End If
                    Try
                        Dim valNum As Integer
                        If Integer.TryParse(dcCell.Value.ToString, valNum) = True Then
                            If valNum < 0 Then
                                dcCell.Value = ""
                            Else
                                If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" Then
                                    dcCell.Value = Format(valNum, "0000")
                                Else
                                    dcCell.Value = Format(valNum, "00")
                                End If

                            End If
                        Else
                            dcCell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try

                ' Zero and negatives become "0000" rather than blank. Example: 40 becomes "0040".
                Case "colWorkSched"
                    If Not IsNumeric(dcCell.Value) Then
                        dcCell.Value = ""
                        Exit Select
                    End If
                    Try
                        Dim valNum As Integer
                        If Integer.TryParse(dcCell.Value.ToString, valNum) = True Then
                            If valNum <= 0 Then
                                dcCell.Value = "0000"
                            Else
                                dcCell.Value = Format(valNum, "0000")
                            End If
                        Else
                            dcCell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                ' The coverage code is padded to five digits. Example: 12 becomes "00012", and a
                ' negative value is blanked.
                Case "colPersCoverageCode"
                    If Not IsNumeric(dcCell.Value) Then
                        dcCell.Value = ""
                        Exit Select
                    End If
                    Try
                        Dim valNum As Integer
                        If Integer.TryParse(dcCell.Value.ToString, valNum) = True Then
                            If valNum < 0 Then
                                dcCell.Value = ""
                            Else
                                dcCell.Value = Format(valNum, "00000")
                            End If
                        Else
                            dcCell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try

                ' Both columns are padded to eight digits, and zero or negative values become
                ' "00000000". Example: 4521 becomes "00004521".
                Case "colWrNo", "colWrNo2"
                    If Not IsNumeric(dcCell.Value) Then
                        dcCell.Value = ""
                        Exit Select
                    End If
                    Try
                        Dim valNum As Integer
                        If Integer.TryParse(dcCell.Value.ToString, valNum) = True Then
                            If valNum <= 0 Then
                                dcCell.Value = "00000000"
                            Else
                                dcCell.Value = Format(valNum, "00000000")
                            End If
                        Else
                            dcCell.Value = ""
                        End If
                    Catch ex As Exception
                    End Try
                ' The empty cases here and below are accepted without reformatting. Like unknown
                ' columns, they still pass through EndEdit.
                Case "colExtValidFlag"

                ' The raw cell text is passed through CovertValueToDate. A non-empty result is
                ' parsed with CDate and written back through getMMDDYYYYDateFromDate. An empty or
                ' missing cell is left alone, and any conversion error blanks the cell.
                Case "colServBegDate"
                    Try
                        Dim StrValDate As String
                        ' The cell is read by row and column index instead of through dcCell, and
                        ' the result is written with the grid's SetCellValue helper.
                        StrValDate = CType(Me.qgRetTrans.Rows(e.RowIndex).Cells(Me.qgRetTrans.Columns(e.ColumnIndex).Index).Value, String)
                        If StrValDate <> vbNullString Then
                            StrValDate = CovertValueToDate(StrValDate)
                            If StrValDate.Trim <> "" Then
                                Me.qgRetTrans.SetCellValue(e.ColumnIndex, e.RowIndex, getMMDDYYYYDateFromDate(CDate(StrValDate)))
                            Else
                                Me.qgRetTrans.SetCellValue(e.ColumnIndex, e.RowIndex, "")
                            End If
                        End If

                    Catch ex As Exception
                        Me.qgRetTrans.SetCellValue(e.ColumnIndex, e.RowIndex, "")
                    End Try
                ' This column uses the same conversion as colServBegDate, applied to the end date.
                Case "colServEndDate"
                    Try
                        Dim StrValDate As String
                        StrValDate = CType(Me.qgRetTrans.Rows(e.RowIndex).Cells(Me.qgRetTrans.Columns(e.ColumnIndex).Index).Value, String)
                        If StrValDate <> vbNullString Then
                            StrValDate = CovertValueToDate(StrValDate)
                            If StrValDate.Trim <> "" Then
                                Me.qgRetTrans.SetCellValue(e.ColumnIndex, e.RowIndex, getMMDDYYYYDateFromDate(CDate(StrValDate)))
                            Else
                                Me.qgRetTrans.SetCellValue(e.ColumnIndex, e.RowIndex, "")
                            End If
                        End If

                    Catch ex As Exception
                        Me.qgRetTrans.SetCellValue(e.ColumnIndex, e.RowIndex, "")
                    End Try
                Case "colMiscFlags"

                Case "colScCat"

                Case "colapptid"

                Case "colScType"

                Case Else
            End Select

            ' Commits the edit after reformatting, so the grid holds the normalised value rather
            ' than the edited text.
            Me.qgRetTrans.EndEdit()
        Catch ex As Exception

        End Try


    End Sub


    ''' <summary>
    ''' Runs when leaving any cell, not only colRetContCode, so every cell exit rechecks that row's
    ''' contract code. A non-numeric code is blanked, and the handler stops before deriving
    ''' anything.
    ''' </summary>
    Private Sub qgRetTrans_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRetTrans.CellLeave


        Dim dcTmpCont As DataGridViewCell = Me.qgRetTrans.Rows(e.RowIndex).Cells("colRetContCode")

        If Not IsNumeric(dcTmpCont.Value) Then
            dcTmpCont.Value = ""
            Exit Sub
        End If

        ' This repeats the plus-ten derivation from CellEndEdit, but the code is written with
        ' ToString and no fixed-length padding. Example: code 4 gives "14". An overflowing code
        ' exits without change.
        If Not IsNumeric(Me.qgRetTrans.Rows(e.RowIndex).Cells("colBoContCode").Value) Then
            Dim ValCont As Integer
            Try
                ValCont = CType(dcTmpCont.Value, Integer)
            Catch ex As OverflowException
                Exit Sub
            End Try
            ValCont += 10
            Me.qgRetTrans.Rows(e.RowIndex).Cells("colBoContCode").Value = ValCont.ToString
        End If


    End Sub

    ''' <summary>
    ''' Detects whether the current cell now differs from the value loaded into the row's
    ''' D_PERS_TRANS object, which is stored in the row's Tag. Any difference sets the form's
    ''' _IsDirty flag. On a row whose transaction Tag is "New", a difference also sets the status to
    ''' "new" in both the object and the colStatus cell.
    ''' </summary>
    Private Sub qgRetTrans_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qgRetTrans.CurrentCellDirtyStateChanged


        With Me.qgRetTrans
            If Not .CurrentCell.Value Is Nothing Then

                Dim currentCell As DataGridViewCell = .CurrentCell
                Dim iRow As Integer = .CurrentCell.RowIndex
                Dim iCol As Integer = .CurrentCell.ColumnIndex

                Dim tmpTrans As D_PERS_TRANS = CType(Me.qgRetTrans.Rows(iRow).Tag, D_PERS_TRANS)
                Dim strNew As String
                Dim strOrig As String
                Dim boValIsNum As Boolean


                strNew = .CurrentCell.Value.ToString
                strOrig = ""
                ' Maps the column index to the matching original field. Columns not listed keep
                ' strOrig as "", so any non-blank value in them counts as a change.
                Select Case iCol
                    Case Me.qgRetTrans.Columns("colStatus").Index
                        strOrig = tmpTrans.DptStatus.ToString
                    Case Me.qgRetTrans.Columns("colPersCoverageCode").Index
                        strOrig = tmpTrans.DptPersCoverageCode
                    Case Me.qgRetTrans.Columns("colUnits").Index
                        strOrig = tmpTrans.DptUnits.ToString
                        boValIsNum = True
                    Case Me.qgRetTrans.Columns("colRetBaseSalary").Index
                        strOrig = tmpTrans.DptRetBaseSalary.ToString
                        boValIsNum = True
                    Case Me.qgRetTrans.Columns("colRetPayCode").Index
                        strOrig = tmpTrans.DptRetPayCode.ToString
                    Case Me.qgRetTrans.Columns("colRetGross").Index
                        strOrig = tmpTrans.DptRetGross.ToString
                        boValIsNum = True
                    Case Me.qgRetTrans.Columns("colRetRate").Index
                        strOrig = tmpTrans.DptRetRate.ToString
                        boValIsNum = True
                    Case Me.qgRetTrans.Columns("colRetContCode").Index
                        strOrig = tmpTrans.DptRetContCode.ToString
                    Case Me.qgRetTrans.Columns("colRetContAmt").Index
                        strOrig = tmpTrans.DptRetContAmt.ToString
                        boValIsNum = True
                    Case Me.qgRetTrans.Columns("colSurvBen").Index
                        strOrig = tmpTrans.DptSurvBen.ToString
                        boValIsNum = True
                    Case Me.qgRetTrans.Columns("colBoContCode").Index
                        strOrig = tmpTrans.DptBoContCode.ToString
                    Case Me.qgRetTrans.Columns("colBoContAmt").Index
                        strOrig = tmpTrans.DptBoContAmt.ToString
                        boValIsNum = True
                    Case Me.qgRetTrans.Columns("colWorkSched").Index
                        strOrig = tmpTrans.DptWorkSched.ToString
                    Case Me.qgRetTrans.Columns("colServYear").Index
                        strOrig = tmpTrans.DptServYear.ToString
                    Case Me.qgRetTrans.Columns("colServMonth").Index
                        strOrig = tmpTrans.DptServMonth.ToString
                    Case Me.qgRetTrans.Columns("colWrNo").Index
                        strOrig = tmpTrans.DptWrNo.ToString
                    Case Me.qgRetTrans.Columns("colWrNo2").Index
                        strOrig = tmpTrans.DptWrNo2.ToString


                End Select

                ' Amount-like columns are compared as numbers, so reformatting alone is not a
                ' change: "5" and "5.00" are equal. If either side fails to parse, the value is
                ' treated as changed without the "new" relabelling.
                If boValIsNum = True Then
                    Dim dblCurVal As Double
                    Dim dblOrigVal As Double

                    If Double.TryParse(strNew, dblCurVal) = True Then
                        If Double.TryParse(strOrig, dblOrigVal) = True Then
                            If Not dblOrigVal = dblCurVal Then
                                If tmpTrans.Tag.ToString = "New" Then
                                    tmpTrans.DptStatus = "new"
                                    Me.qgRetTrans.Rows(iRow).Cells("colStatus").Value = "new"
                                End If
                                Me._IsDirty = True
                            End If
                        Else
                            Me._IsDirty = True
                        End If
                    Else
                        Me._IsDirty = True
                    End If


                Else
                    ' Text and code columns are compared after trimming both sides. Padding
                    ' differences such as "7" versus "07" therefore still count as a change.
                    If Not Trim(strOrig) = Trim(strNew) Then
                        If tmpTrans.Tag.ToString = "New" Then
                            tmpTrans.DptStatus = "new"
                            Me.qgRetTrans.Rows(iRow).Cells("colStatus").Value = "new"
                        End If
                        Me._IsDirty = True
                    End If
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Handling the event stops the grid's default error dialog. Setting Cancel cancels the
    ''' operation that raised the error instead of applying it.
    ''' </summary>
    Private Sub qgRetTrans_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles qgRetTrans.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Configures the editing control each time the grid shows one, based on the grid's current
    ''' column index.
    ''' </summary>
    Private Sub qgRetTrans_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles qgRetTrans.EditingControlShowing


        Dim intCol As Integer = Me.qgRetTrans.GetCurrentColumn
        Select Case intCol

            ' Limits typed length by the server data type. This uses the same "QDBI" 4-or-2 rule
            ' applied to colServYear in CellEndEdit.
            Case 15
                Dim tb As DataGridViewTextBoxEditingControl = TryCast(e.Control, DataGridViewTextBoxEditingControl)
                If EntryPoint._MySocketProxy.ServerDataType.Trim = "QDBI" Then
                    tb.MaxLength = 4
                Else
                    tb.MaxLength = 2
                End If

            Case 22
                Try
                    Dim crCell As DataGridViewCell = Me.qgRetTrans.CurrentCell

                    Dim cbo As DataGridViewComboBoxEditingControl = CType(e.Control, DataGridViewComboBoxEditingControl)
                    ' The grid reuses editing controls between edits. Removing the handler before
                    ' adding it keeps SCTypeValueChanged from being attached more than once and
                    ' firing repeatedly.
                    RemoveHandler cbo.SelectedIndexChanged, AddressOf SCTypeValueChanged
                    AddHandler cbo.SelectedIndexChanged, AddressOf SCTypeValueChanged

                Catch ex As Exception

                End Try
        End Select
    End Sub

    ''' <summary>
    ''' The clear-row button is enabled only for rows whose D_PERS_TRANS Tag is "New". A negative
    ''' index or a row with no tag disables it.
    ''' </summary>
    Private Sub qgRetTrans_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles qgRetTrans.RowEnter
        With Me.qgRetTrans
            Dim iIndex As Integer = e.RowIndex
            If iIndex < 0 OrElse .Rows(iIndex).Tag Is Nothing Then
                Me.tsbClearRow.Enabled = False
                Exit Sub
            End If

            Dim tmpTag As D_PERS_TRANS = CType(.Rows(iIndex).Tag, D_PERS_TRANS)
            Me.tsbClearRow.Enabled = (tmpTag.Tag.ToString = "New")
        End With

    End Sub

    ''' <summary>
    ''' Passes the index of the row the user just added to InitNewRow.
    ''' </summary>
    Private Sub qgRetTrans_UserAddedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles qgRetTrans.UserAddedRow
        Dim iRow As DataGridViewRow = e.Row
        Dim iIndex As Integer = iRow.Index
        InitNewRow(iIndex)
    End Sub


#End Region

#Region " Controls Methods "

#Region " qchkInactive Control "
    ''' <summary>
    ''' The checkbox state is stored in _ShowInactive before LoadPersTransFields runs, so anything
    ''' the reload reads from that field sees the new setting.
    ''' </summary>
    Private Sub qchkInactive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qchkInactive.CheckedChanged
        _ShowInactive = Me.qchkInactive.Checked
        LoadPersTransFields()
    End Sub
#End Region

#End Region


End Class
