' Manages the payroll code grid on this form: add, edit and delete commands, context-menu state,
' the statutory deduction drop-down, and re-checking each row's pseudocode against the pseudocodes
' of the chosen retirement system member code. Add and edit open one shared modal edit form, which
' pulls its data through the GetStuff event and returns results through Commit. After a commit,
' the grid is re-checked by calling the member-code selection handler directly. The handlers share
' _ControlRec, _CurrentRS, _AddingRow and _StatDedDic. _AddingRow must be set before the dialog
' opens, because GetStuff reads it to choose the mode.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.Date_and_Time
Imports GlobalServerCalls

Partial Friend Class frmCARTCTL
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Opens the shared edit form for the current row and does nothing when no row is current. The
	''' form is built again only when it was never created or has been disposed, so one instance
	''' serves every dialog.
	''' </summary>
	Private Sub tsmEditRow_Click(sender As Object, e As System.EventArgs) Handles tsbEditRow.Click, tsmEditRow.Click, tscmEditRow.Click

		Static iRowIndex As Integer = -1
		With qgPayrollCodes
			If .CurrentRow Is Nothing Then
				Return
			Else
				iRowIndex = .CurrentRow.Index

				If _EditForm Is Nothing OrElse _EditForm.IsDisposed Then
					_EditForm = New frmCARTCTLEdit
				End If
				' GetStuff, raised by the edit form while it is open, reads this flag to choose
				' between add and edit mode, so it must be set before ShowDialog.
				_AddingRow = False
				_EditForm.ShowDialog()

			End If
		End With

	End Sub

	''' <summary>
	''' Add is always enabled, edit and delete-row need a current row, and delete-all depends only
	''' on the grid having any rows.
	''' </summary>
	Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

		With qgPayrollCodes
			If .CurrentRow Is Nothing Then
				tscmEditRow.Enabled = False
				tscmAddRow.Enabled = True
				tscmDeleteRow.Enabled = False
				tscmDeleteAll.Enabled = .Rows.Count > 0
			Else
				tscmEditRow.Enabled = True
				tscmAddRow.Enabled = True
				tscmDeleteRow.Enabled = True
				tscmDeleteAll.Enabled = .Rows.Count > 0

			End If
		End With

	End Sub

	''' <summary>
	''' _CurrentRS stays empty until qcbRetSysMemberCode_SelectionChangeCommitted stores a member
	''' code, so adding is refused with a status message until a code is chosen.
	''' </summary>
	Private Sub tsmAddRow_Click(sender As Object, e As System.EventArgs) Handles tsbAddRow.Click, tsmAddRow.Click, tscmAddRow.Click

		If _CurrentRS = "" Then
			DisplayStatus("Please choose a Member Code")
			Return
		End If

		If _EditForm Is Nothing OrElse _EditForm.IsDisposed Then
			_EditForm = New frmCARTCTLEdit
		End If
		_AddingRow = True
		_EditForm.ShowDialog()

	End Sub

	''' <summary>
	''' Removes the current row, then renumbers the sequence column from 1 so the numbers stay
	''' contiguous. For example, deleting the second of rows 1, 2, 3 leaves 1, 2. _ControlRec is
	''' then rebuilt from the grid by GetData so it follows the new row order. Any exception is
	''' swallowed.
	''' </summary>
	Private Sub tsmDeleteRow_Click(sender As Object, e As System.EventArgs) Handles tsbDeleteRow.Click, tsmDeleteRow.Click, tscmDeleteRow.Click

		Try
			With qgPayrollCodes
				If .CurrentRow Is Nothing Then
					Return
				Else

					.RemoveRow(qgPayrollCodes.CurrentRow)

					For Each oRow As DataGridViewRow In .Rows
						oRow.Cells(_C_COLSEQNOINDEX).Value = (oRow.Index + 1).ToString
					Next
				End If

			End With
			_ControlRec = GetData()

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Empties the grid, then replaces each code-table slot from index 0 through
	''' _C_COLPAYTYPE7INDEX with a new empty payroll code entry and a new empty pseudo code entry.
	''' </summary>
	Private Sub tsmDeleteAll_Click(sender As Object, e As System.EventArgs) Handles tsbDeleteAll.Click, tsmDeleteAll.Click, tscmDeleteAll.Click

		qgPayrollCodes.Rows.Clear()

		For i As Integer = 0 To _C_COLPAYTYPE7INDEX
			_ControlRec.RCACONTROLPRLCodeTable.PRLCodeEntries(i) = New RCAControlPRLCodeEntry
			_ControlRec.RCACONTROLPRLCodeTable.PseudoCodeEntry(i) = New RCAControlPseudoCodeEntry
		Next

	End Sub

	''' <summary>
	''' Fills _StatDedDic and _dtStatDeds from the statutory deduction profiles the server returns
	''' for the current employee's district. _dtStatDeds is a Value/Description table that feeds a
	''' drop-down.
	''' </summary>
	Private Sub PopulateStatDeds()

		_StatDedDic = New SortedDictionary(Of String, StatDedProfile)

		Dim dr As DataRow

		Try
			'Create Drop Down SOP 
			_dtStatDeds = New DataTable
			Dim dc As New DataColumn
			Dim dc2 As New DataColumn
			dc.ColumnName = "Value"
			dc.DataType = Type.GetType("System.String")
			dc2.ColumnName = "Description"
			dc2.DataType = Type.GetType("System.String")
			_dtStatDeds.Columns.Add(dc)
			_dtStatDeds.Columns.Add(dc2)
			' The first row is blank, which gives the drop-down an empty choice that sorts ahead
			' of every profile.
			dr = _dtStatDeds.NewRow
			dr("Value") = ""
			dr("Description") = ""
			_dtStatDeds.Rows.Add(dr)

		Catch ex As Exception
		End Try

		Try
			Dim sdpsp As New StatDedProfileSearchParms
			sdpsp.DiNo = _CurrentEmployee.District
			sdpsp.YrNo = ""
			sdpsp.SendAll = "Y"
			sdpsp.StaDedProf = ""
			_sdps = GetStatDedProfiles(EntryPoint._MySocketProxy, sdpsp, EntryPoint._MySocketProxy.ServerDataType)
			_StatDedDic.Clear()

			' When the result is null, empty, or has a null first element, the table keeps only
			' its blank row and the dictionary stays empty.
			If _sdps Is Nothing OrElse _sdps.Length = 0 OrElse _sdps(0) Is Nothing Then
				Return
			Else
				Dim sKey As String = ""
				For Each sdp As StatDedProfile In _sdps
					Try

						sKey = sdp.SPNo
						' Keys are SPNo, so the first profile seen for a number is kept and later
						' duplicates are dropped. A failure on one profile skips only that
						' profile.
						If _StatDedDic.ContainsKey(sKey) Then
							'Do nothing
						Else
							_StatDedDic.Add(sKey, sdp)
						End If
					Catch ex As Exception
					End Try

				Next

				' SortedDictionary enumerates in key order, so the rows after the blank one are
				' sorted by SPNo as strings, e.g. "10" before "9".
				For Each kvp As KeyValuePair(Of String, StatDedProfile) In _StatDedDic
					Dim sdp As StatDedProfile = kvp.Value
					dr = _dtStatDeds.NewRow
					dr("Value") = sdp.SPNo
					' For example, SPNo "03" with SPName "STATE  " gives "03 - STATE".
					dr("Description") = sdp.SPNo & " - " & Trim(sdp.SPName)
					_dtStatDeds.Rows.Add(dr)
				Next
				_dtStatDeds.AcceptChanges()

			End If

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Applies an entry returned by the edit form; a SeqNo of -1 skips the update entirely.
	''' Otherwise the entry is flagged as changed, written to row SeqNo by UpdateRow, and the form
	''' is marked dirty. The member-code handler then runs again to refresh pseudocode attributes
	''' and row colors.
	''' </summary>
	Private Sub _EditForm_Commit(CodeEntry As RCAControlPRLCodeEntry, SeqNo As Integer) Handles _EditForm.Commit

		Try
			If SeqNo <> -1 Then

				CodeEntry.Changed = True
				UpdateRow(CodeEntry, SeqNo)
				Dirty = True

				qcbRetSysMemberCode_SelectionChangeCommitted(Nothing, New System.EventArgs)

			End If

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Answers the edit form's request for data by filling its ByRef arguments with the selected
	''' member code, _ControlRec, _StatDedDic, a sequence number and a mode.
	''' </summary>
	Private Sub _EditForm_GetStuff(ByRef StatDedDic As SortedDictionary(Of String, StatDedProfile), ByRef ControlRec As RCAControl, ByRef SeqNo As Integer, ByRef theMode As DATA_FORM_MODE, ByRef RetSystem As String) Handles _EditForm.GetStuff

		' With no member code selected, RetSystem keeps whatever value the caller passed in.
		If qcbRetSysMemberCode.SelectedValue IsNot Nothing Then
			RetSystem = qcbRetSysMemberCode.SelectedValue.ToString
		End If

		ControlRec = _ControlRec
		StatDedDic = _StatDedDic

		' Add mode with SeqNo -1 is chosen when adding, when no row is current, or when the
		' current row's sequence cell is empty. Otherwise SeqNo is the row's 1-based position,
		' e.g. the third row gives 3.
		If _AddingRow = True OrElse qgPayrollCodes.CurrentRow Is Nothing OrElse qgPayrollCodes.CurrentRow.Cells(_C_COLSEQNOINDEX).Value Is Nothing OrElse qgPayrollCodes.CurrentRow.Cells(_C_COLSEQNOINDEX).Value Is DBNull.Value Then
			SeqNo = -1
			theMode = DATA_FORM_MODE.ADD_MODE
		Else
			SeqNo = qgPayrollCodes.CurrentRow.Index + 1
			theMode = DATA_FORM_MODE.EDIT_MODE
		End If

	End Sub

	Private Sub qcbMR87_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles qcbMR87.SelectionChangeCommitted

		Dirty = True

		' Only the first character of the text is checked. An N choice is undone by moving to the
		' first item while the control record reports pending MR87 records.
		If Mid(qcbMR87.Text, 1, 1) = "N" AndAlso _ControlRec IsNot Nothing AndAlso _ControlRec.Mr87Found = "Y" Then
			qcbMR87.SelectedIndex = 0
			DisplayStatus("Flag cannot be N - Pending MR87 records exist")
		End If

	End Sub

	''' <summary>
	''' Blanks the control fields; the MR87 combo is cleared only when the record's flag is not Y.
	''' The member-code handler then runs with the now-empty selection, which empties _CurrentRS and
	''' colors every row pink unless the form is in reset mode.
	''' </summary>
	Private Sub tsmClearControlFields_Click(sender As Object, e As System.EventArgs) Handles tsbClearControlFields.Click, tsmClearControlFields.Click

		Try
			qcbOverride.SelectedIndex = -1
			qcbRetSysMemberCode.SelectedIndex = -1
			qdpMembDate.ClearDate()
			qdpRetireDate.ClearDate()
			If _ControlRec.RCACONTROLRec.RcmMr87Flag <> "Y" Then
				qcbMR87.SelectedIndex = -1
			End If
			qmbControlHoursSTRS.FormattedValue = ".00"
			qmbControlHoursPERS.FormattedValue = ".00"
			qtbPaybacks.Clear()
			qmbAmount.FormattedValue = ".00"
			qdpPaybackStartDate.ClearDate()
			qdpPaybackEndDate.ClearDate()
			qdpLeaveAbsenceStartDate.ClearDate()
			qdpLeaveAbsenceEndDate.ClearDate()
		Catch ex As Exception

		End Try

		Try
			qcbRetSysMemberCode_SelectionChangeCommitted(Nothing, New System.EventArgs)
		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Resets only the payroll code entries before clearing the grid; unlike delete-all, the pseudo
	''' code entries are left as they were.
	''' </summary>
	Private Sub tsmClearGrid_Click(sender As Object, e As System.EventArgs)

		Try
			For i As Integer = 0 To _C_COLPAYTYPE7INDEX
				_ControlRec.RCACONTROLPRLCodeTable.PRLCodeEntries(i) = New RCAControlPRLCodeEntry
			Next

			qgPayrollCodes.ClearGrid()

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Stores the trimmed selected value in _CurrentRS and shows it in the label. When a code is
	''' chosen, it is normalized to two characters with '0' as the fill. Each row's pseudocode is
	''' then looked up, and the definition's list type and 20 pay types are copied into that row's
	''' cells. Rows whose pseudocode is not defined turn pink and are named in the status line.
	''' </summary>
	Private Sub qcbRetSysMemberCode_SelectionChangeCommitted(sender As System.Object, e As System.EventArgs) Handles qcbRetSysMemberCode.SelectionChangeCommitted

		Dirty = True

		If qcbRetSysMemberCode.SelectedValue Is Nothing OrElse qcbRetSysMemberCode.SelectedValue Is DBNull.Value OrElse qcbRetSysMemberCode.SelectedValue.ToString.Trim = "" Then
			_CurrentRS = ""
		Else
			_CurrentRS = qcbRetSysMemberCode.SelectedValue.ToString.Trim
		End If
		' The label uses the value before padding and shows an asterisk for an empty or
		' non-numeric code.
		If IsNumeric(_CurrentRS) Then
			lblRetSys.Text = "(RS: " & _CurrentRS & ")"
		Else
			lblRetSys.Text = "(RS: *)"
		End If

		' With no code chosen, the method stops before any lookup. In reset mode it also skips the
		' message and the pink coloring.
		If _CurrentRS = "" Then
			'make all rows Pink
			If Mode <> DATA_FORM_MODE.RESET_MODE Then
				DisplayStatus("Please choose a Member Code")
				Try

					For Each oRow As DataGridViewRow In qgPayrollCodes.Rows
						qgPayrollCodes.ChangeARowsBackColor(oRow.Index, Color.Pink)
					Next

				Catch ex As Exception

				End Try
			End If
			Return
		Else
			_CurrentRS = GetFixedLengthString(_CurrentRS, 2, "0"c, False)

		End If
		'get pseudocodes for RetSys in control record
		If _RCAPseudocodeDic Is Nothing Then
			' The pseudocode dictionary is loaded on first use only.
			PopulatePseudocodes(True, "")
		End If

		Dim dt As DataTable = GetPseudocodesForCurrentRetsys(_CurrentRS)

		' When the system has no pseudocodes, the method returns before touching any row, so row
		' colors and cells stay as they were.
		If dt Is Nothing OrElse dt.Rows.Count = 0 Then
			DisplayStatus("No Pseudocodes are defined for Retirement System '" & qcbRetSysMemberCode.SelectedValue.ToString.Trim & "'")
			Return
		End If
		If dt.Rows.Count = 1 Then
			DisplayStatus(dt.Rows.Count.ToString & " Pseudocode is defined for Retirement System '" & qcbRetSysMemberCode.SelectedValue.ToString.Trim & "'")
		Else
			DisplayStatus(dt.Rows.Count.ToString & " Pseudocodes are defined for Retirement System '" & qcbRetSysMemberCode.SelectedValue.ToString.Trim & "'")
		End If

		Dim sMissing As String = ""
		For Each oRow As DataGridViewRow In qgPayrollCodes.Rows
			Try
				' Each row first goes back to the default color, so a row fixed since the last
				' check loses its pink. A row with a blank pseudocode keeps this color and its
				' cells are not changed.
				qgPayrollCodes.ChangeARowsBackColor(oRow.Index, qgPayrollCodes.RowsDefaultCellStyle.BackColor)
			Catch ex As Exception

			End Try

			If oRow.Cells(_C_COLPSEUDOINDEX).Value IsNot Nothing AndAlso oRow.Cells(_C_COLPSEUDOINDEX).Value IsNot DBNull.Value AndAlso oRow.Cells(_C_COLPSEUDOINDEX).Value.ToString.Trim <> "" Then
				Dim sPseudo As String = oRow.Cells(_C_COLPSEUDOINDEX).Value.ToString
				' GetPseudoCodeByName repeats the table lookup and its status messages for each
				' row; the message set after the loop replaces them.
				Dim cpe = GetPseudoCodeByName(sPseudo)
				If cpe Is Nothing Then
					sMissing &= sPseudo & ", "
					Try
						qgPayrollCodes.ChangeARowsBackColor(oRow.Index, Color.Pink)
					Catch ex As Exception

					End Try
				Else
					Try
						oRow.Cells(_C_COLLISTTYPEINDEX).Value = cpe.PcListType
						oRow.Cells(_C_COLPAYTYPE1INDEX).Value = cpe.PcPayType1
						oRow.Cells(_C_COLPAYTYPE2INDEX).Value = cpe.PcPayType2
						oRow.Cells(_C_COLPAYTYPE3INDEX).Value = cpe.PcPayType3
						oRow.Cells(_C_COLPAYTYPE4INDEX).Value = cpe.PcPayType4
						oRow.Cells(_C_COLPAYTYPE5INDEX).Value = cpe.PcPayType5
						oRow.Cells(_C_COLPAYTYPE6INDEX).Value = cpe.PcPayType6
						oRow.Cells(_C_COLPAYTYPE7INDEX).Value = cpe.PcPayType7
						oRow.Cells(_C_COLPAYTYPE8INDEX).Value = cpe.PcPayType8
						oRow.Cells(_C_COLPAYTYPE9INDEX).Value = cpe.PcPayType9
						oRow.Cells(_C_COLPAYTYPE10INDEX).Value = cpe.PcPayType10
						oRow.Cells(_C_COLPAYTYPE11INDEX).Value = cpe.PcPayType11
						oRow.Cells(_C_COLPAYTYPE12INDEX).Value = cpe.PcPayType12
						oRow.Cells(_C_COLPAYTYPE13INDEX).Value = cpe.PcPayType13
						oRow.Cells(_C_COLPAYTYPE14INDEX).Value = cpe.PcPayType14
						oRow.Cells(_C_COLPAYTYPE15INDEX).Value = cpe.PcPayType15
						oRow.Cells(_C_COLPAYTYPE16INDEX).Value = cpe.PcPayType16
						oRow.Cells(_C_COLPAYTYPE17INDEX).Value = cpe.PcPayType17
						oRow.Cells(_C_COLPAYTYPE18INDEX).Value = cpe.PcPayType18
						oRow.Cells(_C_COLPAYTYPE19INDEX).Value = cpe.PcPayType19
						oRow.Cells(_C_COLPAYTYPE20INDEX).Value = cpe.PcPayType20

					Catch ex As Exception

					End Try

				End If
			End If
		Next

		' Each missing name was appended with ", ". Trimming and then splitting on ", " counts the
		' names, e.g. "AB, CD, " becomes "AB, CD", which gives 2.
		If sMissing > "" Then
			sMissing = Trim(sMissing).TrimEnd(","c)
			Dim sArray() As String = Split(sMissing, ", ")
			If (sArray.Length = 1) Then
				DisplayStatus("One Pseudocode is not defined in RS '" & qcbRetSysMemberCode.Text & "': " & sMissing.Trim.TrimEnd(","c))
			Else
				DisplayStatus(sArray.Length.ToString & " Pseudocodes are not defined in RS '" & qcbRetSysMemberCode.Text & "': " & sMissing.Trim.TrimEnd(","c))
			End If
		Else
			DisplayStatus("")
		End If

	End Sub

	''' <summary>
	''' Builds a new entry from the first row in the current retirement system's pseudocode table
	''' whose Pseudocode column equals the name. It returns Nothing when no code is chosen, the name
	''' is blank, the system has no pseudocodes, no row matches, or an exception occurs. As side
	''' effects it writes status messages and stores the padded code back into the shared
	''' _CurrentRS.
	''' </summary>
	Private Function GetPseudoCodeByName(pseudocode As String) As RCAControlPseudoCodeEntry

		Dim cpe As RCAControlPseudoCodeEntry = Nothing

		Try
			If _CurrentRS = "" OrElse Trim(pseudocode) = "" Then
				Return cpe
			End If

			_CurrentRS = GetFixedLengthString(_CurrentRS, 2, "0"c, False)

			If _RCAPseudocodeDic Is Nothing Then
				PopulatePseudocodes(True, "")

			End If

			Dim dt As DataTable = GetPseudocodesForCurrentRetsys(_CurrentRS)

			If dt Is Nothing OrElse dt.Rows.Count = 0 Then
				DisplayStatus("No Pseudocodes are defined for Retirement System '" & qcbRetSysMemberCode.SelectedValue.ToString.Trim & "'")
				Return cpe
			End If
			If dt.Rows.Count = 1 Then
				DisplayStatus(dt.Rows.Count.ToString & " Pseudocode is defined for Retirement System '" & qcbRetSysMemberCode.SelectedValue.ToString.Trim & "'")
			Else
				DisplayStatus(dt.Rows.Count.ToString & " Pseudocodes are defined for Retirement System '" & qcbRetSysMemberCode.SelectedValue.ToString.Trim & "'")
			End If

			Dim blnFound As Boolean = False
			' Single quotes are doubled so the name stays a single literal in the Select filter,
			' e.g. O'X becomes 'O''X'.
			Dim dr() As DataRow = dt.Select("Pseudocode='" & pseudocode.Replace("'", "''") & "'")

			If dr.Length > 0 Then
				blnFound = True
			End If
			If blnFound Then

				cpe = New RCAControlPseudoCodeEntry
				' If a column is missing, the fields filled before the failure stay set and the
				' partly filled entry is still returned.
				Try
					cpe.PcRetEdits = dr(0)("ACPCCC").ToString
					cpe.PcListType = dr(0)("ListType").ToString
					cpe.PcPayType1 = dr(0)("PayType1").ToString
					cpe.PcPayType2 = dr(0)("PayType2").ToString
					cpe.PcPayType3 = dr(0)("PayType3").ToString
					cpe.PcPayType4 = dr(0)("PayType4").ToString
					cpe.PcPayType5 = dr(0)("PayType5").ToString
					cpe.PcPayType6 = dr(0)("PayType6").ToString
					cpe.PcPayType7 = dr(0)("PayType7").ToString
					cpe.PcPayType8 = dr(0)("PayType8").ToString
					cpe.PcPayType9 = dr(0)("PayType9").ToString
					cpe.PcPayType10 = dr(0)("PayType10").ToString
					cpe.PcPayType11 = dr(0)("PayType11").ToString
					cpe.PcPayType12 = dr(0)("PayType12").ToString
					cpe.PcPayType13 = dr(0)("PayType13").ToString
					cpe.PcPayType14 = dr(0)("PayType14").ToString
					cpe.PcPayType15 = dr(0)("PayType15").ToString
					cpe.PcPayType16 = dr(0)("PayType16").ToString
					cpe.PcPayType17 = dr(0)("PayType17").ToString
					cpe.PcPayType18 = dr(0)("PayType18").ToString
					cpe.PcPayType19 = dr(0)("PayType19").ToString
					cpe.PcPayType20 = dr(0)("PayType20").ToString
				Catch ex As Exception

				End Try
			End If

		Catch ex As Exception

		End Try

		Return cpe

	End Function

	Public Sub x()

		Try
			MsgBox(New ZipCode("12345-6789").ToString)
		Catch ex As Exception

		End Try

	End Sub

	Private Sub qgPayrollCodes_CellStateChanged(sender As Object, e As DataGridViewCellStateChangedEventArgs) Handles qgPayrollCodes.CellStateChanged

		Dim g As TELTANORGridNET = qgPayrollCodes

		Try
			If e.Cell Is Nothing OrElse e.Cell.ColumnIndex <> _C_COLPSEUDOINDEX OrElse _ControlRec Is Nothing Then Return

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' Acts only on the pseudocode column. A blank pseudocode resets the row's record slots and
	''' clears every cell. An unchanged pseudocode, compared trimmed and ignoring case, does
	''' nothing. An unknown one resets the slots, clears every cell except column 0, turns the row
	''' pink and reports it. A known one stores the upper-cased code and refreshes the row through
	''' UpdateGridRow. Record slots are addressed by grid row index.
	''' </summary>
	Private Sub qgPayrollCodes_CellValidated(sender As Object, e As DataGridViewCellEventArgs) Handles qgPayrollCodes.CellValidated
		'pseudocode is the only cell where the 2nd cell must unlock the others
		'String to determine if the underlying recorde (ControlRec.RCACONTROLPRLCodeTable) should be
		'updated or a new pseudo code be created.

		Dim g As TELTANORGridNET = qgPayrollCodes

		DisplayStatus("")

		Try
			If e.ColumnIndex <> _C_COLPSEUDOINDEX OrElse _ControlRec Is Nothing Then
				Return

			Else ' only respond to selection of pseudocode
				Dim prce As New RCAControlPRLCodeEntry
				Dim pseudo As String = ""

				If g.Rows(e.RowIndex).Cells(_C_COLPSEUDOINDEX).Value IsNot Nothing AndAlso g.Rows(e.RowIndex).Cells(_C_COLPSEUDOINDEX).Value IsNot DBNull.Value Then
					pseudo = g.Rows(e.RowIndex).Cells(_C_COLPSEUDOINDEX).Value.ToString
				End If

				If pseudo = "" Then
					_ControlRec.RCACONTROLPRLCodeTable.PRLCodeEntries(e.RowIndex) = prce
					_ControlRec.RCACONTROLPRLCodeTable.PseudoCodeEntry(e.RowIndex) = New RCAControlPseudoCodeEntry
					For i As Integer = 0 To g.Columns.Count - 1
						g.Rows(e.RowIndex).Cells(i).Value = ""
					Next

					Try
						qgPayrollCodes.ChangeARowsBackColor(e.RowIndex, qgPayrollCodes.RowsDefaultCellStyle.BackColor)

					Catch ex As Exception

					End Try

				Else
					'pseudo not is "", has it been changed?
					'----------------no------get the other cell data
					If Trim(pseudo).ToUpper = Trim(_ControlRec.RCACONTROLPRLCodeTable.PRLCodeEntries(e.RowIndex).PyPseudoCode).ToUpper Then
						Return
					Else
						'----------------yes-----create a new pseudo code entry to replace the remove
						'get the pseudo code attributes for the new pseudo code
						Dim cpe = GetPseudoCodeByName(pseudo)
						If cpe Is Nothing Then
							_ControlRec.RCACONTROLPRLCodeTable.PRLCodeEntries(e.RowIndex) = prce
							_ControlRec.RCACONTROLPRLCodeTable.PseudoCodeEntry(e.RowIndex) = New RCAControlPseudoCodeEntry
							For i As Integer = 1 To g.Columns.Count - 1
								g.Rows(e.RowIndex).Cells(i).Value = ""
							Next
							Try
								qgPayrollCodes.ChangeARowsBackColor(e.RowIndex, Color.Pink)
								DisplayStatus("'" & pseudo & "' is not defined in " & qcbRetSysMemberCode.Text)
							Catch ex As Exception

							End Try

						Else
							'pseudo has completed pseudo code attributes
							prce = _ControlRec.RCACONTROLPRLCodeTable.PRLCodeEntries(e.RowIndex)

							prce.PyPseudoCode = Trim(pseudo).ToUpper

							UpdateGridRow(prce, cpe, e.RowIndex)
							Try
								qgPayrollCodes.ChangeARowsBackColor(e.RowIndex, qgPayrollCodes.RowsDefaultCellStyle.BackColor)
							Catch ex As Exception

							End Try

						End If
					End If

				End If

			End If

		Catch ex As Exception

		End Try

	End Sub

	''' <summary>
	''' This handler and the three below serve both the toolbar button and the menu item, and pass
	''' navigation to the matching Show...Employee routine.
	''' </summary>
	Private Sub tsbLast_Click(sender As Object, e As EventArgs) Handles tsmLast.Click, tsbLast.Click
		ShowLastEmployee()

	End Sub

	Private Sub tsbFirst_Click(sender As Object, e As EventArgs) Handles tsmFirst.Click, tsbFirst.Click
		ShowFirstEmployee()
	End Sub

	Private Sub tsbNext_Click(sender As Object, e As EventArgs) Handles tsmNext.Click, tsbNext.Click
		ShowNextEmployee()
	End Sub

	Private Sub tsbPrevious_Click(sender As Object, e As EventArgs) Handles tsmPrevious.Click, tsbPrevious.Click
		ShowPreviousEmployee()
	End Sub

End Class
