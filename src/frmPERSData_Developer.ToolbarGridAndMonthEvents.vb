' Handles the form's toolbar, menu, grid and month/year input events. Most toolbar and menu items
' only hand off to navigation, save, print and search routines elsewhere in the class. Edits in
' qgRetTrans are rewritten into fixed formats when editing ends, then compared with the
' D_PERS_TRANS object held in each row's Tag to set _IsDirty. Month and year entry run
' GetMTRANSCTL, ShowMTRANSCTLStatus and Search. The flags _ForceMTRANSCtlSearch and
' _qcboMonth_KeyIsDown, shared between handlers, control when that chain runs and whether the
' lookup is forced.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases.RETSYS
Partial Friend Class frmPERSData_Developer
	Inherits System.Windows.Forms.Form

	Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click
		Me.Close()
	End Sub

	Private Sub tsmFirst_Click(sender As Object, e As EventArgs) Handles tsmFirst.Click
		ShowFirstEmployee()
	End Sub

	Private Sub tsmPrevious_Click(sender As Object, e As EventArgs) Handles tsmPrevious.Click
		ShowPreviousEmployee()
	End Sub

	Private Sub tsmNext_Click(sender As Object, e As EventArgs) Handles tsmNext.Click
		ShowNextEmployee()
	End Sub

	Private Sub tsmLast_Click(sender As Object, e As EventArgs) Handles tsmLast.Click
		ShowLastEmployee()
	End Sub

	Private Sub tsbSaveClose_Click(sender As Object, e As EventArgs) Handles tsbSaveClose.Click
		' Saves through the same SaveData(Nothing) call the Save buttons use, then closes the
		' form.
		SaveData(Nothing)
		Me.Close()
	End Sub

	Private Sub tsbSave_Click(sender As Object, e As EventArgs) Handles tsbSave.Click
		SaveData(Nothing)
	End Sub

	Private Sub tsbPrintForm_Click(sender As Object, e As EventArgs) Handles tsbPrintForm.Click
		PrintForm()
	End Sub

	Private Sub tsmPrint_Click(sender As Object, e As EventArgs) Handles tsmPrint.Click
		PrintForm()
	End Sub

	Private Sub tsmSave_Click(sender As Object, e As EventArgs) Handles tsmSave.Click
		SaveData(Nothing)
	End Sub

	Private Sub tsmSaveClose_Click(sender As Object, e As EventArgs) Handles tsmSaveClose.Click
		SaveData(Nothing)
		Me.Close()
	End Sub

	''' <summary>
	''' One handler serves the menu headers and every toolbar button. When the setting is on,
	''' hovering activates the form so it does not first need a click to take focus.
	''' </summary>
	Private Sub tsbPrintForm_MouseEnter(sender As Object, e As EventArgs) Handles tsmFile.MouseEnter, tsbFirst.MouseEnter, tsbPrevious.MouseEnter, tsbNext.MouseEnter, tsbLast.MouseEnter, tsbSave.MouseEnter, tsbPrintForm.MouseEnter, tsbSaveClose.MouseEnter, tsbClose.MouseEnter, tsmOptions.MouseEnter
		If SettingsActivateWindowOnMouseHover Then
			Activate()
		End If
	End Sub

	Private Sub qtxtYear_Enter(sender As Object, e As EventArgs) Handles qtxtYear.Enter
		qtxtYear.SelectAll()
	End Sub

	''' <summary>
	''' Only SuppressKeyPress is set here, so KeyPress still runs for allowed keys. Digits, editing,
	''' navigation and function keys pass, and so does any Ctrl or Alt chord. Any Shift combination
	''' is blocked, so Shift+1 never types "!".
	''' </summary>
	Private Sub qtxtYear_KeyDown(sender As Object, e As KeyEventArgs) Handles qtxtYear.KeyDown
		If e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.Back OrElse e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Enter OrElse e.Control OrElse e.Alt Then
			e.SuppressKeyPress = False
		ElseIf e.KeyCode = Keys.V AndAlso e.Control Then
			'ctrl+v
			e.SuppressKeyPress = False
		ElseIf e.KeyCode = Keys.X AndAlso e.Control Then
			'ctrl+x
			e.SuppressKeyPress = False
		ElseIf IsFunctionKey(e.KeyCode) Then
			e.SuppressKeyPress = False
		ElseIf IsNavigationKey(e.KeyCode) Then
			e.SuppressKeyPress = False
		ElseIf e.Shift Then
			e.SuppressKeyPress = True
		Else
			' The fallback for plain keys: "7" passes and "A" is suppressed.
			e.SuppressKeyPress = Not IsNumberKey(e.KeyCode)
		End If
	End Sub

	Private Sub qtxtYear_KeyPress(sender As Object, e As KeyPressEventArgs) Handles qtxtYear.KeyPress
		' The force flag is raised only while ValidateMonthYear runs, so other callers see it
		' False. Setting Handled keeps the Enter character out of the box.
		If e.KeyChar = ChrW(Keys.Enter) Then
			_ForceMTRANSCtlSearch = True
			ValidateMonthYear()
			_ForceMTRANSCtlSearch = False
			e.Handled = True
		End If
	End Sub

	Private Sub tsmSearch_Click(sender As Object, e As EventArgs) Handles tsmSearch.Click, tsbSearch.Click
		Search()
	End Sub

	''' <summary>
	''' The timer switches itself off after hiding the progress bar, so each enabling gives a single
	''' tick.
	''' </summary>
	Private Sub tmrCloseProgress_Tick(sender As Object, e As EventArgs) Handles tmrCloseProgress.Tick
		tspProgress.Visible = False
		tmrCloseProgress.Enabled = False
	End Sub

	''' <summary>
	''' Rewrites the just-edited cell according to its column name: input that is not numeric or
	''' fails to parse becomes "", and valid input is reformatted. The final EndEdit commits
	''' whatever value was written back.
	''' </summary>
	Private Sub qgRetTrans_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles qgRetTrans.CellEndEdit
		Dim vRow As Integer = e.RowIndex
		Dim vCol As Integer = e.ColumnIndex
		Dim qgc As DataGridViewCell = qgRetTrans.Rows(vRow).Cells(vCol)
		Select Case qgc.OwningColumn.Name
			' A negative code is blanked. A non-negative code fills colBoContCode only when that
			' cell is not already numeric, so a value the user entered there is kept; code 3 gives
			' "13" and code 0 gives "10".
			Case "colRetContCode"
				If IsNumeric(qgc.Value) Then
					Dim v As Integer = qgc.Value
					If v < 0 Then
						qgc.Value = ""
						qgRetTrans.EndEdit()
					Else
						If IsNumeric(qgRetTrans.Rows(vRow).Cells("colBoContCode").Value) Then

						Else
							v += 10 'they have to be in the second band on the BoRet table because 0 - 9 belong to Jupiter
							qgRetTrans.Rows(vRow).Cells("colBoContCode").Value = CoreRoutines.GetFixedLengthString(v.ToString, 2, "0"c, False)
						End If
					End If
				Else
					If IsNumeric(qgc.Value) Then
					Else
						qgc.Value = ""
					End If
				End If
			' Zero or negative units become "0". Other values get two decimals with no thousands
			' separator, so 7.5 gives "7.50" and 1234 gives "1234.00".
			Case "colUnits"
				If IsNumeric(qgc.Value) Then
					Try
						Dim units As Double
						If Double.TryParse(qgc.Value.ToString, units) Then
							If units <= 0 Then
								qgc.Value = "0"
							Else
								qgc.Value = Format(units, "##0.00")
							End If
						Else
							qgc.Value = ""
						End If
					Catch ex As Exception

					End Try
				Else
					qgc.Value = ""
				End If
			' These columns follow the same clamp as units: -2 gives "0" and 3.456 gives "3.46".
			Case "colRetRate", "colSurvBen"
				If IsNumeric(qgc.Value) Then
					Try
						Dim rate As Double
						If Double.TryParse(qgc.Value.ToString, rate) Then
							If rate <= 0 Then
								qgc.Value = "0"
							Else
								qgc.Value = Format(rate, "0.00")
							End If
						Else
							qgc.Value = ""
						End If
					Catch ex As Exception

					End Try
				Else
					qgc.Value = ""
				End If
			' Nothing and blank text stay "" instead of becoming "0". A positive salary gets
			' grouping, so 45000 gives "45,000.00".
			Case "colRetBaseSalary"
				If qgc.Value Is Nothing Then
					qgc.Value = ""
				Else
					If qgc.Value.ToString.Trim = "" Then
						qgc.Value = ""
					Else
						Try
							Dim amt As Double
							If Double.TryParse(qgc.Value.ToString, amt) Then
								If amt <= 0 Then
									qgc.Value = "0"
								Else
									qgc.Value = Format(amt, "#,##0.00")
								End If
							Else
								qgc.Value = ""
							End If
						Catch ex As Exception

						End Try
					End If
				End If
			' These amounts are not clamped, so negatives stay: -12.5 gives "-12.50" and 1500
			' gives "1,500.00".
			Case "colRetGross", "colRetContAmt", "colBoContAmt"
				If qgc.Value Is Nothing Then
					qgc.Value = ""
				Else
					If qgc.Value.ToString.Trim = "" Then
						qgc.Value = ""
					Else
						Try
							Dim amt As Double
							If Double.TryParse(qgc.Value.ToString, amt) Then
								qgc.Value = Format(amt, "#,##0.00")
							Else
								qgc.Value = ""
							End If
						Catch ex As Exception

						End Try
					End If
				End If
			' "00" sets a minimum width of two, so 5 gives "05" and 123 stays "123". "5.5" passes
			' IsNumeric but fails Integer.TryParse, so it is blanked.
			Case "colRetPayCode", "colBoContCode", "colServYear", "colServMonth"
				If IsNumeric(qgc.Value) Then
					Try
						Dim payCode As Integer
						If Integer.TryParse(qgc.Value.ToString, payCode) Then
							If payCode < 0 Then
								qgc.Value = ""
							Else
								qgc.Value = Format(payCode, "00")
							End If
						Else
							qgc.Value = ""
						End If
					Catch ex As Exception

					End Try
				Else
					qgc.Value = ""
				End If
			' Zero-fills to four digits, so 40 gives "0040"; zero or a negative gives "0000".
			Case "colWorkSched"
				If IsNumeric(qgc.Value) Then
					Try
						Dim num As Integer
						If Integer.TryParse(qgc.Value.ToString, num) Then
							If num <= 0 Then
								qgc.Value = "0000"
							Else
								qgc.Value = Format(num, "0000")
							End If
						Else
							qgc.Value = ""
						End If
					Catch ex As Exception

					End Try
				Else
					qgc.Value = ""
				End If
			' Pads to five digits, so 12 gives "00012"; a negative is blanked rather than zeroed.
			Case "colPersCoverageCode"
				If IsNumeric(qgc.Value) Then
					Try
						Dim num As Integer
						If Integer.TryParse(qgc.Value.ToString, num) Then
							If num < 0 Then
								qgc.Value = ""
							Else
								qgc.Value = Format(num, "00000")
							End If
						Else
							qgc.Value = ""
						End If
					Catch ex As Exception

					End Try
				Else
					qgc.Value = ""
				End If
			' Pads to eight digits, so 457 gives "00000457"; zero or a negative gives all zeros.
			Case "colWrNo", "colWrNo2"
				If IsNumeric(qgc.Value) Then
					Try
						Dim num As Integer
						If Integer.TryParse(qgc.Value.ToString, num) Then
							If num <= 0 Then
								qgc.Value = "00000000"
							Else
								qgc.Value = Format(num, "00000000")
							End If
						Else
							qgc.Value = ""
						End If
					Catch ex As Exception

					End Try
				Else
					qgc.Value = ""
				End If
		End Select
		qgRetTrans.EndEdit()
	End Sub

	''' <summary>
	''' Runs when any cell in the row is left, not only the contribution code cell. A non-numeric
	''' colRetContCode is blanked. A numeric one fills an empty colBoContCode with code plus 10 as
	''' plain text, with no padding, so 4 gives "14".
	''' </summary>
	Private Sub qgRetTrans_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles qgRetTrans.CellLeave
		Dim qgc As DataGridViewCell
		qgc = qgRetTrans.Rows(e.RowIndex).Cells("colRetContCode")
		If IsNumeric(qgc.Value) = False Then
			qgc.Value = ""
		Else
			If IsNumeric(qgRetTrans.Rows(e.RowIndex).Cells("colBoContCode").Value) = False Then
				Dim vVal As Integer = qgc.Value
				vVal += 10 'they have to be in the second band on the BoRet table because 0 - 9 belong to Jupiter
				qgRetTrans.Rows(e.RowIndex).Cells("colBoContCode").Value = vVal.ToString
			End If
		End If
	End Sub

	''' <summary>
	''' Decides whether the grid now differs from the row's D_PERS_TRANS object. Amount, unit and
	''' rate columns are compared as numbers, so a formatted "1,000.00" equals a stored 1000. All
	''' other columns are compared as trimmed text.
	''' </summary>
	Private Sub qgRetTrans_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles qgRetTrans.CurrentCellDirtyStateChanged
		With qgRetTrans
			If .CurrentCell.Value Is Nothing Then
				' no changes
			Else
				Dim vCurCell As DataGridViewCell = .CurrentCell
				Dim vRow As Integer = .CurrentCell.RowIndex
				Dim vCol As Integer = .CurrentCell.ColumnIndex


				' Expects the row Tag to hold the D_PERS_TRANS object the row was built from.
				Dim vRetTrans As D_PERS_TRANS = .Rows(vRow).Tag
				Dim vGridVal As String = .CurrentCell.Value.ToString
				Dim vDataVal As String = ""
				Dim _IsNumeric As Boolean
				' Each Case expression is evaluated in turn against the column index. A column not
				' listed leaves vDataVal as "", so any non-blank grid text in it counts as a
				' change.
				Select Case vCol
					Case .Columns("colStatus").Index
						vDataVal = vRetTrans.DptStatus.ToString
					Case .Columns("colPersCoverageCode").Index
						vDataVal = vRetTrans.DptPersCoverageCode
					Case .Columns("colUnits").Index
						vDataVal = vRetTrans.DptUnits.ToString
						_IsNumeric = True
					Case .Columns("colRetBaseSalary").Index
						vDataVal = vRetTrans.DptRetBaseSalary.ToString
						_IsNumeric = True
					Case .Columns("colRetPayCode").Index
						vDataVal = vRetTrans.DptRetPayCode.ToString
					Case .Columns("colRetGross").Index
						vDataVal = vRetTrans.DptRetGross.ToString
						_IsNumeric = True
					Case .Columns("colRetRate").Index
						vDataVal = vRetTrans.DptRetRate.ToString
						_IsNumeric = True
					Case .Columns("colRetContCode").Index
						vDataVal = vRetTrans.DptRetContCode.ToString
					Case .Columns("colRetContAmt").Index
						vDataVal = vRetTrans.DptRetContAmt.ToString
						_IsNumeric = True
					Case .Columns("colSurvBen").Index
						vDataVal = vRetTrans.DptSurvBen.ToString
						_IsNumeric = True
					Case .Columns("colBoContCode").Index
						vDataVal = vRetTrans.DptBoContCode.ToString
					Case .Columns("colBoContAmt").Index
						vDataVal = vRetTrans.DptBoContAmt.ToString
						_IsNumeric = True
					Case .Columns("colWorkSched").Index
						vDataVal = vRetTrans.DptWorkSched.ToString
					Case .Columns("colServYear").Index
						vDataVal = vRetTrans.DptServYear.ToString
					Case .Columns("colServMonth").Index
						vDataVal = vRetTrans.DptServMonth.ToString
					Case .Columns("colWrNo").Index
						vDataVal = vRetTrans.DptWrNo.ToString
					Case .Columns("colWrNo2").Index
						vDataVal = vRetTrans.DptWrNo2.ToString
				End Select

				' Text that fails to parse on either side counts as a change. Grid "12.50" against
				' stored 12.5 is not a change, but grid "abc" always marks the form dirty.
				If _IsNumeric Then
					Dim GridValNum As Double
					If Double.TryParse(vGridVal, GridValNum) Then
						Dim vValNum As Double
						If Double.TryParse(vDataVal, vValNum) Then
							If vValNum <> GridValNum Then
								' Only transactions tagged "New" get the "new" status, set on both
								' the object and the colStatus cell. Other rows only mark the form
								' dirty.
								If vRetTrans.Tag.ToString = "New" Then
									vRetTrans.DptStatus = "new"
									.Rows(vRow).Cells("colStatus").Value = "new"
								End If
								_IsDirty = True
							End If
						Else
							_IsDirty = True
						End If
					Else
						_IsDirty = True
					End If
				Else
					If Trim(vDataVal) <> Trim(vGridVal) Then
						If vRetTrans.Tag.ToString = "New" Then
							vRetTrans.DptStatus = "new"
							.Rows(vRow).Cells("colStatus").Value = "new"
						End If
						_IsDirty = True
					End If
				End If
			End If

		End With
	End Sub

	''' <summary>
	''' Cancelling suppresses the grid's default error dialog when a cell value does not fit its
	''' column.
	''' </summary>
	Private Sub qgRetTrans_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles qgRetTrans.DataError
		'do not throw an error
		e.Cancel = True
	End Sub

	''' <summary>
	''' Clear Row is enabled only when the row holds a transaction tagged "New". The header index -1
	''' and rows without a Tag disable it.
	''' </summary>
	Private Sub qgRetTrans_RowEnter(sender As Object, e As DataGridViewCellEventArgs) Handles qgRetTrans.RowEnter
		Dim vGridControl As TELTANORGridNET = qgRetTrans
		Dim vRow As Integer = e.RowIndex
		If vRow < 0 Then
			tsbClearRow.Enabled = False
		Else
			With vGridControl
				If .Rows(vRow).Tag Is Nothing Then
					tsbClearRow.Enabled = False
				Else
					Dim vAlloc As D_PERS_TRANS = .Rows(vRow).Tag
					tsbClearRow.Enabled = (vAlloc.Tag.ToString = "New")
				End If
			End With
		End If
	End Sub

	''' <summary>
	''' Gives the row the user just added its starting values through InitNewRow, using the row's
	''' index.
	''' </summary>
	Private Sub qgRetTrans_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles qgRetTrans.UserAddedRow
		Dim qgr As DataGridViewRow = e.Row
		InitNewRow(qgr.Index)
	End Sub

	Private Sub qchkInactive_CheckedChanged(sender As Object, e As EventArgs) Handles qchkInactive.CheckedChanged
		_ShowInactive = qchkInactive.Checked
		LoadPersTransFields()
	End Sub

	Private Sub tsmClearRow_Click(sender As Object, e As EventArgs) Handles tsmClearRow.Click, tsbClearRow.Click
		'clear the content from the row in the grid
		'all to be cleared will have the tag as New
		With qgRetTrans
			' Does nothing when there is no current row or the row has no transaction. Rows tagged
			' "Original" are also left untouched.
			If .CurrentRow Is Nothing OrElse .CurrentRow.Tag Is Nothing Then
			Else
				Dim vRow As Integer = .CurrentRow.Index
				Dim vTrans As D_PERS_TRANS = .CurrentRow.Tag
				If vTrans.Tag.ToString = "Original" Then
				Else
					' Blanks every column whose collection index falls from colPersCoverageCode
					' through colWrNo2, inclusive. Which cells are cleared therefore depends on
					' the order of the columns collection.
					For c As Integer = .Columns("colPersCoverageCode").Index To .Columns("colWrNo2").Index
						.SetCellValue(c, vRow, "")
					Next
				End If
			End If
		End With
	End Sub

	''' <summary>
	''' _IsRegressing is True only while SetupPresetDate(True) runs. A click handled in that window
	''' takes the first branch, which clears the flag and restores the caption.
	''' </summary>
	Private Sub btnRegressPeriod_Click(sender As Object, e As EventArgs) Handles btnRegressPeriod.Click
		If _IsRegressing Then
			_IsRegressing = False
			btnRegressPeriod.Text = "Regress to next earlier Open or Reopened Period"
		Else
			btnRegressPeriod.Text = "Cancel Regression"
			DisplayStatus("Searching for an open or reopened reporting period ...")
			_IsRegressing = True
			SetupPresetDate(True)
			_IsRegressing = False
			btnRegressPeriod.Text = "Regress to next earlier Open or Reopened Period"
		End If
		DisplayStatus("")
	End Sub

	''' <summary>
	''' Digits 2 to 9 jump straight to index digit minus one, so 5 selects index 4, and the keypress
	''' is suppressed. 0 and 1 fall to Case Else and reach the combo's own handling. The flag is
	''' still set for them, so the SelectionChangeCommitted branch stays idle until KeyUp.
	''' </summary>
	Private Sub qcboMonth_KeyDown(sender As Object, e As KeyEventArgs) Handles qcboMonth.KeyDown
		If IsNumberKey(e.KeyCode) Then
			_qcboMonth_KeyIsDown = True
			Select Case e.KeyCode
				Case Keys.D2, Keys.NumPad2
					qcboMonth.SelectedIndex = 1
					e.SuppressKeyPress = True
				Case Keys.D3, Keys.NumPad3
					qcboMonth.SelectedIndex = 2
					e.SuppressKeyPress = True
				Case Keys.D4, Keys.NumPad4
					qcboMonth.SelectedIndex = 3
					e.SuppressKeyPress = True
				Case Keys.D5, Keys.NumPad5
					qcboMonth.SelectedIndex = 4
					e.SuppressKeyPress = True
				Case Keys.D6, Keys.NumPad6
					qcboMonth.SelectedIndex = 5
					e.SuppressKeyPress = True
				Case Keys.D7, Keys.NumPad7
					qcboMonth.SelectedIndex = 6
					e.SuppressKeyPress = True
				Case Keys.D8, Keys.NumPad8
					qcboMonth.SelectedIndex = 7
					e.SuppressKeyPress = True
				Case Keys.D9, Keys.NumPad9
					qcboMonth.SelectedIndex = 8
					e.SuppressKeyPress = True
				Case Else
					'do nothing
			End Select
		End If
	End Sub

	''' <summary>
	''' Key release clears the flag and runs lookup, status and search directly, without raising
	''' _ForceMTRANSCtlSearch.
	''' </summary>
	Private Sub qcboMonth_KeyUp(sender As Object, e As KeyEventArgs) Handles qcboMonth.KeyUp
		_qcboMonth_KeyIsDown = False
		If IsNumberKey(e.KeyCode) Then
			GetMTRANSCTL()
			ShowMTRANSCTLStatus()
			Search()
		End If
	End Sub

	''' <summary>
	''' Clears the flag when focus moves away, because KeyUp is then not raised for this combo. A
	''' stale flag would block later committed selections.
	''' </summary>
	Private Sub qcboMonth_LostFocus(sender As Object, e As EventArgs) Handles qcboMonth.LostFocus
		_qcboMonth_KeyIsDown = False
	End Sub

	''' <summary>
	''' A selection committed from the list forces the lookup, raising the flag only around
	''' GetMTRANSCTL. While a digit key is held, KeyUp does this work instead.
	''' </summary>
	Private Sub qcboMonth_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcboMonth.SelectionChangeCommitted
		If _qcboMonth_KeyIsDown Then
			'do nothing we don know yet the year. Let the user enter this first.
		Else
			_ForceMTRANSCtlSearch = True
			GetMTRANSCTL()
			_ForceMTRANSCtlSearch = False
			ShowMTRANSCTLStatus()
			Search()
		End If
	End Sub

End Class
