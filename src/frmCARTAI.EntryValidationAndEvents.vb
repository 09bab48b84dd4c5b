' Drives an employee detail form: it steps between employees, validates the entry fields for one
' grid row, tracks unsaved changes and enables the row commands. Navigation finds the current
' employee in EmployeeLoader.EmployeePoolArray by index. When the form is not in default mode and
' has unsaved changes, it asks whether to save, and a failed save or Cancel keeps the current
' employee. Validation runs in a fixed order: period fields are normalized, then month ranges,
' then period order, then the rest of the row. Each failure posts a status message, focuses the
' offending control and returns False. Change events set IsEntryUncommitted and _IsDirty.
' CheckEnabled recomputes the menu, toolbar and context-menu commands from RequiredOK and the grid
' row count, which is capped at 20.
Imports System.ComponentModel
Imports SolteZa.Employee
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class frmCARTAI
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Zero-based positions for the eight detail fields, in grid order from Inactive at 0 to RateType
  ''' at 7.
  ''' </summary>
  Private Enum Cols
    Inactive = 0
    EffPeriod = 1
    EffDate = 2
    LastDate = 3
    ApptID = 4
    CovCode = 5
    Rate = 6
    RateType = 7
  End Enum

#Region "Helper Routines Only"

  ''' <summary>
  ''' Moves to the employee just before the current one in the pool. The menu and toolbar stay
  ''' disabled until the step is done, so no other command can run while the save prompt is open.
  ''' The form is reactivated afterwards so it keeps focus once the dialog closes.
  ''' </summary>
  Private Sub ShowPreviousEmployee()

    MenuStrip1.Enabled = False
    tlStrpAc.Enabled = False

    Dim ThisIdx As Integer = -1
    Dim NextIdx As Integer = -1

    If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

      Try
        ' Array.IndexOf compares with Equals, so a match depends on how Employee defines equality
        ' for a newly built instance. If there is no match or the conversion throws, ThisIdx stays
        ' -1 and nothing changes.
        ThisIdx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
      Catch ex As Exception
      End Try

      'nothing to do if this is the first one
      If ThisIdx >= 0 AndAlso ThisIdx <> 0 Then

        ' For example, if the current index is 3, the target is 2; index 0 is excluded by the
        ' guard above.
        NextIdx = ThisIdx - 1

        ' The prompt appears only when editing outside default mode with unsaved changes. Yes
        ' saves first, and a failed save or Cancel sets the target to -1 so the form stays put. No
        ' resets the dirty flag so the discarded edits are not carried over.
        If Mode <> DATA_FORM_MODE.defaultMODE Then
          If _IsDirty Then
            Dim Result = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?",
                                         "Save Dialog",
                                         MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If Result = DialogResult.Yes Then
              If SaveData() Then
                'all ok
              Else
                NextIdx = -1
              End If
            ElseIf Result = DialogResult.Cancel Then
              NextIdx = -1
            Else
              ResetDirtyFlag()
            End If
          End If
        End If

        If NextIdx >= 0 Then
          ' Converts the pool entry back to the structure form and assigns it through the
          ' CurrentEmployee property rather than the _CurrentEmployee field.
          CurrentEmployee = EDFromEmployeePoolArray(NextIdx)
        End If
      End If
    End If

    MenuStrip1.Enabled = True
    tlStrpAc.Enabled = True

    Me.Activate()

  End Sub

  ''' <summary>
  ''' Jumps straight to the final employee in the pool, using the same lockout and save prompt as
  ''' ShowPreviousEmployee.
  ''' </summary>
  Private Sub ShowLastEmployee()

    MenuStrip1.Enabled = False
    tlStrpAc.Enabled = False

    Dim ThisIdx As Integer = -1
    Dim NextIdx As Integer = -1

    If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

      Try
        ThisIdx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
      Catch ex As Exception
      End Try

      'nothing to do if this is the last one
      If ThisIdx >= 0 AndAlso ThisIdx < EmployeeLoader.EmployeePoolArray.Length - 1 Then

        ' With a pool of 5 and the current index at 1, the target is 4; when already at 4 the
        ' guard skips everything.
        NextIdx = EmployeeLoader.EmployeePoolArray.Length - 1

        If Mode <> DATA_FORM_MODE.defaultMODE Then
          If _IsDirty Then
            Dim Result = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?",
                                         "Save Dialog",
                                         MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If Result = DialogResult.Yes Then
              If SaveData() Then
                'all ok
              Else
                NextIdx = -1
              End If
            ElseIf Result = DialogResult.Cancel Then
              NextIdx = -1
            Else
              ResetDirtyFlag()
            End If
          End If
        End If

        If NextIdx >= 0 Then
          CurrentEmployee = EDFromEmployeePoolArray(NextIdx)
        End If
      End If
    End If

    MenuStrip1.Enabled = True
    tlStrpAc.Enabled = True

    Me.Activate()

  End Sub

  ''' <summary>
  ''' Advances one position in the pool, using the same lockout, save prompt and reactivation as the
  ''' other navigation routines.
  ''' </summary>
  Private Sub ShowNextEmployee()

    MenuStrip1.Enabled = False
    tlStrpAc.Enabled = False

    Dim ThisIdx As Integer = -1
    Dim NextIdx As Integer = -1

    If EmployeeLoader.EmployeePoolArray IsNot Nothing Then

      Try
        ThisIdx = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
      Catch ex As Exception
      End Try

      'nothing to do if this is the last one
      If ThisIdx >= 0 AndAlso ThisIdx < EmployeeLoader.EmployeePoolArray.Length - 1 Then

        ' For example, index 3 in a pool of 5 moves to 4; at index 4 (Length - 1) the guard stops
        ' it.
        NextIdx = ThisIdx + 1

        If Mode <> DATA_FORM_MODE.defaultMODE Then
          If _IsDirty Then
            Dim Result = MessageBox.Show("You have unsaved changes in this form. Do you want to save them before closing?",
                                         "Save Dialog",
                                         MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

            If Result = DialogResult.Yes Then
              If SaveData() Then
                'all ok
              Else
                NextIdx = -1
              End If
            ElseIf Result = DialogResult.Cancel Then
              NextIdx = -1
            Else
              ResetDirtyFlag()
            End If
          End If
        End If

        If NextIdx >= 0 Then
          CurrentEmployee = EDFromEmployeePoolArray(NextIdx)
        End If
      End If
    End If

    MenuStrip1.Enabled = True
    tlStrpAc.Enabled = True

    Me.Activate()

  End Sub

  ''' <summary>
  ''' Callers pass only indexes already checked against the pool bounds, and the pool entry is
  ''' converted to the EMP_DATA structure.
  ''' </summary>
  Private Function EDFromEmployeePoolArray(IDX As Integer) As Employee.EMP_DATA
    Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))
  End Function

  ''' <summary>
  ''' Normalizes the four effective-period boxes on leaving them. Numeric text goes to
  ''' CoreRoutines.GetFixedLengthString with the box's MaxLength and "0" as the fill character, and
  ''' any other text is cleared. e.Cancel is never set, so an out-of-range month only posts a
  ''' message and focus still moves on.
  ''' </summary>
  Private Sub NumericTextBox_Validating(sender As Object, e As CancelEventArgs) Handles qtbEffPeriodYYFrom1.Validating, qtbEffPeriodMMFrom1.Validating, qtbEffPeriodMMTo1.Validating, qtbEffPeriodYYTo1.Validating
    Dim qtb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)

    If qtb IsNot Nothing Then
      Dim val As String = qtb.Text.Trim()

      If IsNumeric(val) Then
        val = CoreRoutines.GetFixedLengthString(val, qtb.MaxLength, "0"c)
        ' Month boxes are recognized only by "MM" in their control name, so a rename would
        ' silently drop the 1-12 range check.
        If qtb.Name.Contains("MM") Then

          If CInt(val) < 1 OrElse CInt(val) > 12 Then
            DisplayStatus("Enter a valid reporting month in the range of 1-12")
          Else
            ' _DonotClearStatusDuringValidation lets a caller keep an earlier status message
            ' visible while boxes are revalidated.
            If Not _DonotClearStatusDuringValidation Then
              DisplayStatus("")
            End If
          End If

        ElseIf qtb.Name = "qtbApptID1" Then
          val = qtb.Text.Trim()

        ElseIf qtb.Name = "qtbCovCode1" Then
          val = qtb.Text.Trim()

        End If
      Else
        ' Non-numeric text, including blank, becomes empty, so later IsNumeric checks treat the
        ' field as not entered.
        val = ""

      End If

      qtb.Text = val

    End If
  End Sub

  ''' <summary>
  ''' Trims and truncates to MaxLength; Mid is 1-based, so with MaxLength 4 the text " 12345 "
  ''' becomes "1234".
  ''' </summary>
  Private Sub TextBox_Validating(sender As Object, e As CancelEventArgs) Handles qtbCovCode1.Validating, qtbApptID1.Validating
    Dim qtb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)

    If qtb IsNot Nothing Then
      qtb.Text = Mid(qtb.Text.Trim(), 1, qtb.MaxLength)
    End If
  End Sub

  ''' <summary>
  ''' Checks one month/year pair. Both boxes are normalized first so the checks see padded or
  ''' cleared text. Then the month must be 1-12, and the pair is valid only when both are numeric or
  ''' both are blank. Focus goes to the missing partner.
  ''' </summary>
  Private Function ValidateMMYY(qtbMM As TELTANORTextBox, qtbYY As TELTANORTextBox) As Boolean

    NumericTextBox_Validating(qtbMM, New CancelEventArgs)
    NumericTextBox_Validating(qtbYY, New CancelEventArgs)

    If IsNumeric(qtbMM.Text) Then
      If CInt(qtbMM.Text) < 1 OrElse CInt(qtbMM.Text) > 12 Then
        DisplayStatus("Enter a valid reporting month in the range of 1-12")
        qtbMM.Focus()
        Return False
      End If
    End If


    ' With MM "03" and YY blank, focus goes to the year box; with both blank the pair passes as
    ' not entered.
    If IsNumeric(qtbMM.Text) AndAlso Not IsNumeric(qtbYY.Text) Then

      DisplayStatus("Effective Period Month and Year must both be entered if either is entered")
      qtbYY.Focus()
      Return False

    ElseIf Not IsNumeric(qtbMM.Text) AndAlso IsNumeric(qtbYY.Text) Then

      DisplayStatus("Effective Period Month and Year must both be entered if either is entered")
      qtbMM.Focus()
      Return False

    Else
      'ok
      Return True
    End If

  End Function

  ''' <summary>
  ''' Compares the From and To periods only when all four boxes are numeric, so a partly entered
  ''' period passes here. Each date uses day 1 and the year text passed through getFullYear. If both
  ''' years are equal, From month 3 and To month 1 fail.
  ''' </summary>
  Private Function ValidateFromTo(qtbMMFrom As TELTANORTextBox, qtbYYFrom As TELTANORTextBox, qtbMMTo As TELTANORTextBox, qtbYYTo As TELTANORTextBox) As Boolean

    NumericTextBox_Validating(qtbMMFrom, New CancelEventArgs)
    NumericTextBox_Validating(qtbYYFrom, New CancelEventArgs)
    NumericTextBox_Validating(qtbMMTo, New CancelEventArgs)
    NumericTextBox_Validating(qtbYYTo, New CancelEventArgs)

    If IsNumeric(qtbMMFrom.Text) AndAlso
      IsNumeric(qtbYYFrom.Text) AndAlso
      IsNumeric(qtbMMTo.Text) AndAlso
      IsNumeric(qtbYYTo.Text) Then

      ' Inside ValidateRow the months were already range-checked by ValidateMMYY, so the Date
      ' constructor gets a month in 1-12.
      Dim dtFrom As Date = New Date(CInt(getFullYear(qtbYYFrom.Text)), CInt(qtbMMFrom.Text), 1)
      Dim dtTo As Date = New Date(CInt(getFullYear(qtbYYTo.Text)), CInt(qtbMMTo.Text), 1)

      If dtTo < dtFrom Then
        DisplayStatus("Effective Period To must not be earlier than Effective Period From")
        qtbMMFrom.Focus()
        Return False
      End If
    End If

    Return True

  End Function

  ''' <summary>
  ''' Validates the whole entry panel before a row is added or updated. The period checks run first
  ''' and stop at the first failure, then the row-level rules apply.
  ''' </summary>
  Private Function ValidateRow(qchk As TELTANORCheckBox, qtbMMFrom As TELTANORTextBox, qtbYYFrom As TELTANORTextBox, qtbMMTo As TELTANORTextBox, qtbYYTo As TELTANORTextBox, qdpEFF As TELTANORDateTimePicker2, qdpSep As TELTANORDateTimePicker2, qtbID As TELTANORTextBox, qtbCode As TELTANORTextBox, qmbRate As TELTANORMoneyTextBoxControl, qcbRateType As TELTANORComboBox) As Boolean
    If Not ValidateMMYY(qtbMMFrom, qtbYYFrom) Then
      Return False
    End If

    If Not ValidateMMYY(qtbMMTo, qtbYYTo) Then
      Return False
    End If

    If Not ValidateFromTo(qtbMMFrom, qtbYYFrom, qtbMMTo, qtbYYTo) Then
      Return False
    End If

    'if not empty row
    Dim ThisIsNonBlankRow As Boolean
    Dim RateAmount As Double

    ' If the formatted rate cannot be parsed, RateAmount stays 0, so it counts as no rate entered.
    Double.TryParse(qmbRate.FormattedValue, RateAmount)

    ' Trims and truncates the ID and code before the blank test, so whitespace-only entries count
    ' as empty.
    TextBox_Validating(qtbID, New CancelEventArgs)
    TextBox_Validating(qtbCode, New CancelEventArgs)

    ' Any content in any field, including a checked Inactive box, makes the row non-blank.
    If qchk.Checked OrElse
       (qtbMMFrom.Text <> "" OrElse qtbYYFrom.Text <> "" OrElse qtbMMTo.Text <> "" OrElse qtbYYTo.Text <> "") OrElse
       Not isZeroDate(qdpEFF.DateOnScreen) OrElse Not isZeroDate(qdpSep.DateOnScreen) OrElse
       qtbID.Text <> "" OrElse qtbCode.Text <> "" OrElse
       RateAmount <> 0.0 OrElse qcbRateType.Text <> "" Then

      ThisIsNonBlankRow = True

    End If

    ' A non-blank row needs a non-zero Effective Date and a numeric Appointment ID, which are the
    ' same two conditions RequiredOK counts.
    If ThisIsNonBlankRow Then
      If isZeroDate(qdpEFF.DateOnScreen) Then
        DisplayStatus("Effective Date is required")
        FocusDateControl(qdpEFF)
        Return False
      End If

      If Not IsNumeric(qtbID.Text) Then
        DisplayStatus("Appointment ID is required")
        qtbID.Focus()
        Return False
      End If
    End If


    ' The remaining rules run even for a blank row, where every branch passes because all fields
    ' are empty. Rate and Rate Type must be entered together, and Coverage Code may be empty but
    ' otherwise must be numeric.
    If Not isZeroDate(qdpEFF.DateOnScreen) AndAlso
            Not isZeroDate(qdpSep.DateOnScreen) AndAlso
            qdpSep.DateOnScreen < qdpEFF.DateOnScreen Then
      DisplayStatus("Last Date of Service cannot be earlier than Effective Date")
      FocusDateControl(qdpSep)
      Return False
    ElseIf RateAmount <> 0.0 AndAlso qcbRateType.Text = "" Then
      DisplayStatus("Rate Type is required if Rate is entered")
      qcbRateType.Focus()
      Return False
    ElseIf RateAmount = 0.0 AndAlso qcbRateType.Text <> "" Then
      DisplayStatus("Rate is required if Rate Type is entered")
      qmbRate.Focus()
      Return False
    ElseIf qtbCode.Text <> "" AndAlso Not IsNumeric(qtbCode.Text) Then
      DisplayStatus("Coverage Code must conatin only digits")
      qtbCode.Focus()
      Return False
    Else
      Return True
    End If

  End Function


  ''' <summary>
  ''' A committed Rate Type choice marks the entry panel as differing from the grid and the form as
  ''' having unsaved changes.
  ''' </summary>
  Private Sub qcb_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles qcbRateType1.SelectionChangeCommitted
    IsEntryUncommitted = True
    _IsDirty = True
  End Sub

  ''' <summary>
  ''' Only the form's text or money boxes count as edits. An Appointment ID change also recomputes
  ''' command enabling because RequiredOK depends on it. The empty money branch lets that control
  ''' fall through to set the flags.
  ''' </summary>
  Private Sub qtb_TextChanged(sender As Object, e As EventArgs) Handles qtbEffPeriodYYFrom1.TextChanged, qtbEffPeriodMMFrom1.TextChanged, qtbEffPeriodMMTo1.TextChanged, qtbEffPeriodYYTo1.TextChanged, qtbCovCode1.TextChanged, qtbApptID1.TextChanged, qmbRate1.TextChanged
    Dim qtb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)
    Dim qmtb As TELTANORMoneyTextBoxControl = TryCast(sender, TELTANORMoneyTextBoxControl)

    If qtb IsNot Nothing Then
      If qtb Is qtbApptID1 Then
        CheckEnabled()
      End If
    ElseIf qmtb IsNot Nothing Then
    Else
      Exit Sub
    End If

    IsEntryUncommitted = True
    _IsDirty = True
  End Sub

  ''' <summary>
  ''' Toggling Inactive counts as an edit of the entry panel.
  ''' </summary>
  Private Sub qchk_CheckedChanged(sender As Object, e As EventArgs) Handles qchkInactive1.CheckedChanged
    IsEntryUncommitted = True
    _IsDirty = True
  End Sub

  ''' <summary>
  ''' Flags an edit only when the shown date is non-zero, so clearing a date does not mark the form
  ''' dirty.
  ''' </summary>
  Private Sub qdpEffDate1_TextChanged(sender As Object, e As EventArgs) Handles qdpEffDate1.TextChanged, qdpLastDate1.TextChanged
    Dim qdp As TELTANORDateTimePicker2 = TryCast(sender, TELTANORDateTimePicker2)

    If qdp IsNot Nothing Then
      If Not isZeroDate(qdp.DateOnScreen) Then
        IsEntryUncommitted = True
        _IsDirty = True
      End If
    End If
  End Sub

  ''' <summary>
  ''' Recomputes command enabling on leaving the Effective Date, since it is one of the two required
  ''' fields.
  ''' </summary>
  Private Sub qdpEffDate1_Validating(sender As Object, e As CancelEventArgs) Handles qdpEffDate1.Validating
    CheckEnabled()
    If Not isZeroDate(qdpEffDate1.DateOnScreen) Then
      IsEntryUncommitted = True
      _IsDirty = True
    End If
  End Sub

  ''' <summary>
  ''' Flags an edit on leaving Last Date only when it holds a non-zero date.
  ''' </summary>
  Private Sub qdpLastDate1_Validating(sender As Object, e As CancelEventArgs) Handles qdpLastDate1.Validating
    If Not isZeroDate(qdpLastDate1.DateOnScreen) Then
      IsEntryUncommitted = True
      _IsDirty = True
    End If
  End Sub

  ''' <summary>
  ''' For the Effective Date, CheckEnabled(True) makes RequiredOK read the picker's Value instead of
  ''' DateOnScreen.
  ''' </summary>
  Private Sub qdp_ValueChanged(sender As Object, e As EventArgs) Handles qdpEffDate1.ValueChanged, qdpLastDate1.ValueChanged
    Dim qdp As TELTANORDateTimePicker2 = TryCast(sender, TELTANORDateTimePicker2)

    If qdp IsNot Nothing Then
      If qdp Is qdpEffDate1 Then
        CheckEnabled(True)
      End If
      IsEntryUncommitted = True
      _IsDirty = True
    End If

  End Sub

  ''' <summary>
  ''' Calls SelectNextControl with forward False, tabStopOnly False, nested True and wrap False.
  ''' This selects the control before qdp in tab order, counting nested and non-tab-stop controls,
  ''' without wrapping.
  ''' </summary>
  Private Sub FocusDateControl(qdp As TELTANORDateTimePicker2)
    Me.SelectNextControl(qdp, False, _
                         False, True, _
                         False)
  End Sub

  ''' <summary>
  ''' Shows the focused Inactive checkbox with a green background; qchk_Leave restores the system
  ''' color.
  ''' </summary>
  Private Sub qchk_Enter(sender As Object, e As EventArgs) Handles qchkInactive1.Enter
    Dim qchk As CheckBox = TryCast(sender, CheckBox)

    If qchk IsNot Nothing Then
      qchk.BackColor = Color.Green
    End If
  End Sub

  Private Sub qchk_Leave(sender As Object, e As EventArgs) Handles qchkInactive1.Leave
    Dim qchk As CheckBox = TryCast(sender, CheckBox)

    If qchk IsNot Nothing Then
      qchk.BackColor = SystemColors.Control
    End If

  End Sub

  ''' <summary>
  ''' Selects the existing text on entry so typing replaces it instead of appending.
  ''' </summary>
  Private Sub TextBox_Enter(sender As Object, e As EventArgs) Handles qtbEffPeriodMMTo1.Enter, qtbCovCode1.Enter, qtbApptID1.Enter
    Dim qtb As TELTANORTextBox = TryCast(sender, TELTANORTextBox)

    If qtb IsNot Nothing Then
      qtb.SelectAll()
    End If
  End Sub

#End Region

#Region "Grid Event Procedures "

  ''' <summary>
  ''' Clicks on the header (RowIndex -1) are ignored, and any exception while loading the row is
  ''' swallowed.
  ''' </summary>
  Private Sub qgDetails_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles qgDetails.CellClick
    Try
      If e.RowIndex < 0 Then Exit Sub
      EditCurrentRow() 'load data from selected row to form
    Catch ex As Exception

    End Try
  End Sub

  ''' <summary>
  ''' The Apps key opens the context menu at the grid's top-left corner; Ctrl+Enter loads the
  ''' current row into the entry fields.
  ''' </summary>
  Private Sub qgDetails_KeyUp(sender As Object, e As KeyEventArgs) Handles qgDetails.KeyUp
    If e.KeyCode = Keys.RButton OrElse e.KeyCode = Keys.Apps Then
      ContextMenuStrip1.Show(qgDetails, New Point(0, 0))
    Else
      If e.Control AndAlso e.KeyCode = Keys.Enter Then
        EditCurrentRow() 'load data from selected row
      End If
    End If
  End Sub

  ''' <summary>
  ''' Shows a hand cursor only over data rows; hit-test errors are ignored.
  ''' </summary>
  Private Sub qgDetails_MouseMove(sender As Object, e As MouseEventArgs) Handles qgDetails.MouseMove
    Try
      With qgDetails
        If .HitTest(e.X, e.Y).RowIndex >= 0 Then
          .Cursor = Cursors.Hand
        Else
          .Cursor = Cursors.Default
        End If
      End With
    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' A right-click first moves to the row under the pointer, then opens the menu at the pointer,
  ''' even when no row was hit.
  ''' </summary>
  Private Sub qgDetails_MouseUp(sender As Object, e As MouseEventArgs) Handles qgDetails.MouseUp
    If e.Button = Windows.Forms.MouseButtons.Right Then
      Try
        With qgDetails
          Dim htInfo As DataGridView.HitTestInfo = .HitTest(e.X, e.Y)
          If htInfo.RowIndex >= 0 Then .GoToRow(htInfo.RowIndex)
        End With
      Catch ex As Exception
      End Try

      ContextMenuStrip1.Show(qgDetails, New Point(e.X, e.Y))
    End If
  End Sub

  ''' <summary>
  ''' Adding or removing rows changes what is allowed, so enabling is recomputed and rows are
  ''' renumbered.
  ''' </summary>
  Private Sub qgDetails_RowsAdded(sender As Object, e As DataGridViewRowsAddedEventArgs) Handles qgDetails.RowsAdded
    CheckEnabled()
    RenumberRows()
  End Sub

  Private Sub qgDetails_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles qgDetails.RowsRemoved
    CheckEnabled()
    RenumberRows()

  End Sub

  ''' <summary>
  ''' Sets the same commands on the menu, toolbar and context menu. Edit needs a current row, and
  ''' delete needs at least one row. Add needs both required fields and fewer than 20 rows. Update
  ''' needs both required fields and at least one row. At 20 rows Add is disabled and a status
  ''' message explains why.
  ''' </summary>
  Private Sub CheckEnabled(Optional useDateValue As Boolean = False)
    Dim NotEmpty As Boolean = RequiredOK(useDateValue)
    Dim Full As Boolean = qgDetails.Rows.Count = 20
    Dim Empty As Boolean = qgDetails.Rows.Count = 0
    Dim HasCurrentEntry As Boolean = qgDetails.CurrentRow IsNot Nothing

    Dim AllowAdd As Boolean = NotEmpty And Not Full
    Dim AllowDeleteRow As Boolean = Not Empty
    Dim AllowDeleteAll As Boolean = Not Empty
    Dim AllowUpdate As Boolean = NotEmpty AndAlso Not Empty

    tsmEditRow.Enabled = HasCurrentEntry
    tsbEditRow.Enabled = HasCurrentEntry
    tscmEditRow.Enabled = HasCurrentEntry

    tsmAddRow.Enabled = AllowAdd
    tsbAddRow.Enabled = AllowAdd
    tscmAddRow.Enabled = AllowAdd

    tsmDeleteRow.Enabled = AllowDeleteRow
    tsbDeleteRow.Enabled = AllowDeleteRow
    tscmDeleteRow.Enabled = AllowDeleteRow

    tsmDeleteAll.Enabled = AllowDeleteAll
    tsbDeleteAll.Enabled = AllowDeleteAll
    tscmDeleteAll.Enabled = AllowDeleteAll

    tsmUpdateRow.Enabled = AllowUpdate
    tsbUpdateRow.Enabled = AllowUpdate
    tscmUpdateRow.Enabled = AllowUpdate

    If Full Then
      DisplayStatus("The maximum of 20 entries has been reached")
    End If

  End Sub

  ''' <summary>
  ''' Returns True only when both required fields are filled: a non-zero Effective Date and a
  ''' numeric Appointment ID. useDateValue chooses between the picker's Value and DateOnScreen.
  ''' </summary>
  Private Function RequiredOK(Optional useDateValue As Boolean = False) As Boolean
    Dim s As Integer

    If useDateValue Then
      If Not isZeroDate(qdpEffDate1.Value) Then s += 1
    Else
      If Not isZeroDate(qdpEffDate1.DateOnScreen) Then s += 1
    End If

    If IsNumeric(qtbApptID1.Text) Then s += 1

    Return s = 2

  End Function

#End Region

#Region "Menu Event Procedures"

  ''' <summary>
  ''' Stores the menu's check state in _PinkON and highlights or clears the required fields on the
  ''' whole form to match.
  ''' </summary>
  Private Sub AutoHighlightRequiredFields_Click(sender As Object, e As EventArgs) Handles tsmAutoHighlightRequiredFields.Click
    DisplayStatus("")

    _PinkON = tsmAutoHighlightRequiredFields.Checked

    If _PinkON Then
      RequiredFieldsHighlighter.HighlightRequiredFields(Me)
    Else
      RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
    End If

    If tsmAutoHighlightRequiredFields.Checked Then
      RequiredFieldsHighlighter.HighlightRequiredFields(Me)
    Else
      RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
    End If

  End Sub

  Private Sub ClearScreen_Click(sender As Object, e As EventArgs) Handles tsbClearScreen.Click, tsmClearScreen.Click
    DisplayStatus("")
    ClearField()
  End Sub

#End Region

#Region "Toolbar Event Procedures"

  ''' <summary>
  ''' After a successful save the data is reloaded through Search, so the grid reflects what was
  ''' stored; a failed save leaves the screen unchanged.
  ''' </summary>
  Private Sub SaveAndStay_Click(sender As Object, e As EventArgs) Handles tsbSaveAndStay.Click, tsmSaveAndStay.Click
    If SaveData() Then
      Search()
      DisplayStatus("Save succeeded")
    End If
  End Sub

  ''' <summary>
  ''' The form closes only after a successful save and the user's acknowledgement; otherwise it
  ''' stays open for correction.
  ''' </summary>
  Private Sub SaveAndReturn_Click(sender As Object, e As EventArgs) Handles tsbSaveAndReturn.Click, tsmSaveAndReturn.Click
    If SaveData() Then
      MessageBox.Show("Save succeeded")
      Close()
    End If
  End Sub

  Private Sub Search_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click, tsmRefresh.Click
    DisplayStatus("")
    Search()
  End Sub

#End Region

#Region "Close Event Procedures"

  Private Sub Close_Click(sender As Object, e As EventArgs) Handles tsmClose.Click, tsbClose.Click
    Me.Close()
  End Sub

#End Region

#Region "Output Event Procedures"

  Private Sub PrintScreen_Click(sender As Object, e As EventArgs) Handles tsbPrintScreen.Click, tsmPrintScreen.Click
    DisplayStatus("")

    TELTANORFormPrinter.PrintForm(Me, True, True)
  End Sub

  Private Sub GridOutput_Click(sender As Object, e As EventArgs) Handles tsbGridOutput.Click, tsmGridOutput.Click
    qgDetails.OutputGrid()
  End Sub

#End Region

  ''' <summary>
  ''' After the row is loaded into the entry fields they match the grid again, so the uncommitted
  ''' flag is cleared.
  ''' </summary>
  Private Sub tscmEditRow_Click(sender As Object, e As EventArgs) Handles tsbEditRow.Click, tsmEditRow.Click, tscmEditRow.Click
    EditCurrentRow()
    IsEntryUncommitted = False
  End Sub

  ''' <summary>
  ''' Each grid-changing command marks the form dirty, whatever the command actually changed.
  ''' </summary>
  Private Sub AddRow_Click(sender As Object, e As EventArgs) Handles tsbAddRow.Click, tsmAddRow.Click, tscmAddRow.Click
    AddRow()
    _IsDirty = True
  End Sub

  Private Sub RemoveRow_Click(sender As Object, e As EventArgs) Handles tsbDeleteRow.Click, tsmDeleteRow.Click, tscmDeleteRow.Click
    RemoveRow()
    _IsDirty = True
  End Sub

  Private Sub DeleteAll_Click(sender As Object, e As EventArgs) Handles tsbDeleteAll.Click, tsmDeleteAll.Click, tscmDeleteAll.Click
    DeleteAll()
    _IsDirty = True
  End Sub

  Private Sub UpdateRow_Click(sender As Object, e As EventArgs) Handles tsbUpdateRow.Click, tsmUpdateRow.Click, tscmUpdateRow.Click
    UpdateRow()
    _IsDirty = True
  End Sub

  ''' <summary>
  ''' When passed False it calls itself once with True, then returns with no other effect.
  ''' </summary>
  Public Sub test(done As Boolean)
    If Not done Then
      test(True)
    End If
  End Sub

  ''' <summary>
  ''' Refreshes command enabling just before the context menu opens, so its items reflect the
  ''' current row and field state.
  ''' </summary>
  Private Sub ContextMenuStrip1_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip1.Opening
    CheckEnabled()
  End Sub

  Sub EditCurrentRow()

    ' The grid row is mapped to its _CurrentPAs slot, skipping empty slots.
    If qgDetails.CurrentRow Is Nothing Then Exit Sub
    Dim idx As Integer = qgDetails.CurrentRow.Index
    If idx < 0 Then Exit Sub 'from header

    ' PAIndexOfGridRow translates the grid position to its _CurrentPAs slot, and SetItemData
    ' receives that slot along with the grid index.
    SetItemData(_CurrentPAs(PAIndexOfGridRow(idx)), idx)
    Exit Sub

  End Sub

End Class
