' Lets the user step through a pool of employees, edit their accumulator lines in a grid, and save
' those lines. Every navigation and close handler follows the same path: it ignores clicks while
' the wait cursor is showing, offers to save when IsDirty is set, and then acts. SaveData runs
' ValidData, rebuilds D_RCA_ACCUM records from the grid's "Table1" rows, passes them to
' UpdateAccumRecords and, unless _SaveClose is set, reloads through GetData. GetData clears the
' screen, reads the limit record, builds the header, turns _RCAAccumRecs into a DataSet in
' SetupDataset, binds it to grdMain and computes the totals. GetRetMaster waits for its search by
' pumping messages with Application.DoEvents.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.ComponentModel
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls

Partial Friend Class frmCARTACC
    Inherits System.Windows.Forms.Form


#Region "Member Variables"

#End Region

#Region "Form Events/Menu/Etc."

    ''' <summary>
    ''' The wait-cursor check acts as a busy flag. GetRetMaster pumps messages with
    ''' Application.DoEvents, so a second click can arrive while the first is still running, and
    ''' this early return drops that click.
    ''' </summary>
    Private Sub tsbLast_Click(sender As Object, e As EventArgs) Handles tsmLast.Click, tsbLast.Click

        If Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        ' The Finally resets the cursor on every exit path, including the early Exit Sub on Cancel
        ' or on a failed save, so the busy guard never stays set.
        Try

            Cursor = Cursors.WaitCursor

            'First, check save state
            If IsDirty Then

                'Ask before save
                Dim ShouldSave As DialogResult = MessageBox.Show("You have not saved your current changes. Do you want to save them?", "Save Dialog",
                                                                 MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question,
                                                                 MessageBoxDefaultButton.Button1,
                                                                 "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                                                 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                ' Yes saves first and stops the move if SaveData returns False. No moves on and
                ' discards the unsaved edits. Cancel leaves the form untouched.
                If ShouldSave = DialogResult.Cancel Then

                    'Don't save and exit if cancelled
                    Exit Sub
                ElseIf ShouldSave = DialogResult.Yes Then

                    'Save the data on current form.
                    If Not SaveData() Then

                        'Stop if save failed
                        Exit Sub

                    End If
                End If
            End If

            'Finally, it is safe to move to the last item
            ShowLastEmployee()

            ' This runs even when no move happened, for example when the current employee is
            ' already the last one in the pool.
            EnableDisableFields()

        Catch ex As Exception

            'Ignore exceptions
        Finally

            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Has the same busy guard and save prompt as the last-employee handler. Only the target
    ''' employee differs.
    ''' </summary>
    Private Sub tsbFirst_Click(sender As Object, e As EventArgs) Handles tsmFirst.Click, tsbFirst.Click

        'If the form is already busy, do not disturb it again
        If Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor

            'First, check save state
            If IsDirty Then

                'Ask before save
                Dim ShouldSave As DialogResult = MessageBox.Show("You have not saved your current changes. Do you want to save them?", "Save Dialog",
                                                                 MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question,
                                                                 MessageBoxDefaultButton.Button1,
                                                                 "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                                                 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                If ShouldSave = DialogResult.Cancel Then

                    'Don't save and exit if cancelled
                    Exit Sub
                ElseIf ShouldSave = DialogResult.Yes Then

                    'Save the data on current form.
                    If Not SaveData() Then

                        'Stop if save failed
                        Exit Sub

                    End If
                End If
            End If

            'Finally, it is safe to move to the first item
            ShowFirstEmployee()

            ' Like the other navigation handlers, this runs whether or not ShowFirstEmployee
            ' changed the employee.
            EnableDisableFields()

        Catch ex As Exception

            'Ignore exceptions
        Finally

            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Works the same as the first and last handlers, but steps forward one employee.
    ''' </summary>
    Private Sub tsbNext_Click(sender As Object, e As EventArgs) Handles tsmNext.Click, tsbNext.Click

        'If the form is already busy, do not disturb it again
        If Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor

            'First, check save state
            If IsDirty Then

                'Ask before save
                Dim ShouldSave As DialogResult = MessageBox.Show("You have not saved your current changes. Do you want to save them?", "Save Dialog",
                                                                 MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question,
                                                                 MessageBoxDefaultButton.Button1,
                                                                 "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                                                 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                If ShouldSave = DialogResult.Cancel Then

                    'Don't save and exit if cancelled
                    Exit Sub
                ElseIf ShouldSave = DialogResult.Yes Then

                    'Save the data on current form.
                    If Not SaveData() Then

                        'Stop if save failed
                        Exit Sub

                    End If
                End If
            End If

            'Finally, it is safe to move to the next item
            ShowNextEmployee()

            EnableDisableFields()

        Catch ex As Exception

            'Ignore exceptions
        Finally

            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Works the same as the next handler, but steps back one employee.
    ''' </summary>
    Private Sub tsbPrevious_Click(sender As Object, e As EventArgs) Handles tsmPrevious.Click, tsbPrevious.Click

        'If the form is already busy, do not disturb it again
        If Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor

            'First, check save state
            If IsDirty Then

                'Ask before save
                Dim ShouldSave As DialogResult = MessageBox.Show("You have not saved your current changes. Do you want to save them?", "Save Dialog",
                                                                 MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question,
                                                                 MessageBoxDefaultButton.Button1,
                                                                 "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                                                 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                If ShouldSave = DialogResult.Cancel Then

                    'Don't save and exit if cancelled
                    Exit Sub
                ElseIf ShouldSave = DialogResult.Yes Then

                    'Save the data on current form.
                    If Not SaveData() Then

                        'Stop if save failed
                        Exit Sub

                    End If
                End If
            End If

            'Finally, it is safe to move to the previous item
            ShowPreviousEmployee()

            EnableDisableFields()

        Catch ex As Exception

            'Ignore exceptions
        Finally

            Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Has no busy guard or save prompt, because toggling the SSN display does not change which
    ''' record is loaded.
    ''' </summary>
    Private Sub btnSSN_Click(sender As Object, e As EventArgs) Handles btnSSN.Click
        ShowHideSSN()
    End Sub

    ''' <summary>
    ''' Uses the same save prompt as navigation. Choosing No closes the form without saving.
    ''' </summary>
    Private Sub tsmClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click, tsbClose.Click
        If Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor

            'First, check save state
            If IsDirty Then

                'Ask before save
                Dim ShouldSave As DialogResult = MessageBox.Show("You have not saved your current changes. Do you want to save them?", "Save Dialog",
                                                                 MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question,
                                                                 MessageBoxDefaultButton.Button1,
                                                                 "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore",
                                                                 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                If ShouldSave = DialogResult.Cancel Then

                    'Don't save and exit if cancelled
                    Exit Sub
                ElseIf ShouldSave = DialogResult.Yes Then

                    'Save the data on current form.
                    If Not SaveData() Then

                        'Stop if save failed
                        Exit Sub

                    End If
                End If
            End If

            ' CloseForm stores sender in _CloseCaller before calling Close, so the value is
            ' already set when the closing events run.
            CloseForm(sender)

        Catch ex As Exception
            'Ignore exceptions
        Finally

            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Printing skips both the busy guard and the dirty check, so unsaved grid edits are printed as
    ''' they stand.
    ''' </summary>
    Private Sub tsbPrintForm_Click(sender As Object, e As EventArgs) Handles tsmPrint.Click, tsbPrintForm.Click
        PrintForm()
    End Sub

    Private Sub tsmSave_Click(sender As Object, e As EventArgs) Handles tsmSave.Click, tsbSave.Click
        If Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor

            ' The status message appears only on success. When SaveData returns False, the only
            ' feedback is whatever messages SaveData and its callees show.
            If SaveData() Then
                DisplayStatus("Save succeeded")
            End If
        Catch ex As Exception
            'Ignore exceptions such as when the save did not happen, this is handled in savedata()
        Finally
            Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' Saves and then closes. The form closes only if SaveData returns True.
    ''' </summary>
    Private Sub tsmSaveClose_Click(sender As Object, e As EventArgs) Handles tsmSaveClose.Click, tsbSaveClose.Click
        If Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Cursor = Cursors.WaitCursor

            'Set flag that this save is to close when saved
            _SaveClose = True

            ' _SaveClose must be set before SaveData is called, because SaveData reads it to skip
            ' the GetData reload on a form that is about to close.
            If Not SaveData() Then
                _SaveClose = False
                Exit Sub
            End If
            Me.Close()

        Catch ex As Exception
            'Ignore exceptions this is handled in save data
        Finally
            ' The flag is cleared in the Finally as well, so an exception cannot leave later plain
            ' saves skipping their reload.
            _SaveClose = False
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Returns True without checking anything. The check that SaveData actually calls is ValidData.
    ''' </summary>
    Public Function ValidateData() As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Returns False without writing anything if ValidData rejects a line or UpdateAccumRecords
    ''' fails. In both cases IsDirty stays True, so the next navigation or close offers to save
    ''' again.
    ''' </summary>
    Public Function SaveData() As Boolean
        Dim TmpDA() As D_RCA_ACCUM
        Dim LastTmpSub As Integer


        If Not ValidData() Then
            Return False
        End If

        'NOTE:  Line numbers are not kept in the table, they are part of the grid


        'STEP 1:  Set data in record

        'Rebuild the records from the grid
        TmpDA = Nothing
        ' Starting at -1 makes the first increment give index 0. Each row grows the array by one
        ' with ReDim Preserve, so three grid rows produce indexes 0, 1 and 2. An empty table
        ' leaves TmpDA as Nothing when it is passed on.
        LastTmpSub = -1
        For Each DR As DataRow In _Accumulator_DataSet.Tables("Table1").Rows
            LastTmpSub += 1
            ReDim Preserve TmpDA(LastTmpSub)
            TmpDA(LastTmpSub) = New D_RCA_ACCUM("Initialize")


            ' The district, SSN and the two limit-record fields are the same for every record
            ' built here, and the "0" fields are constant. Only the date and amount come from the
            ' grid row.
            TmpDA(LastTmpSub).DraDiSsn = _CurrentEmployee.District
            TmpDA(LastTmpSub).DraSsn0 = "0"
            TmpDA(LastTmpSub).DraSsn = _CurrentEmployee.SSN
            TmpDA(LastTmpSub).DraSsn02 = "0"
            TmpDA(LastTmpSub).DraSsn2 = _CurrentEmployee.SSN
            TmpDA(LastTmpSub).DraRetSystem = _MRCALimitRec.MrlRs
            TmpDA(LastTmpSub).DraRetAc = _MRCALimitRec.MrlAc
            ' DirectCast works because SetupDataset makes Date and Units String columns. A DBNull
            ' date would throw, but ValidData reports missing dates before this loop runs.
            TmpDA(LastTmpSub).DraDatePaid = DirectCast(DR.Item("Date"), String)

            TmpDA(LastTmpSub).DraPayName = ""
            TmpDA(LastTmpSub).DraAmount = DirectCast(DR.Item("Units"), String)
        Next

        'save the accum record
        If Not UpdateAccumRecords(TmpDA) Then
            Return False
        End If


        ' IsDirty is cleared only after UpdateAccumRecords returns True.
        IsDirty = False

        'We want to refresh the screen to be sure that no invisble changes occur
        'But we do not want to waste time if we are not reloading
        'When we save before a close, we are closing not reloading
        If Not _SaveClose Then
            GetData()
        End If

        Return True
    End Function

    ''' <summary>
    ''' Shows a message box for the first line that fails and returns False at once. A "Line n"
    ''' message therefore names a single line, even if later lines are also bad.
    ''' </summary>
    Public Function ValidData() As Boolean
        ' EndEdit pushes the grid cell currently being edited into its row. Without it, the last
        ' value typed would be neither checked nor saved.
        _AccumBindingSource.EndEdit()
        ' AcceptChanges also removes rows marked Deleted. The loop below and SaveData's rebuild
        ' therefore see only surviving rows, and never touch deleted rows, whose Item access
        ' throws.
        _Accumulator_DataSet.Tables("Table1").AcceptChanges()

        Dim X As String, Y As String, Ln As Integer
        Ln = 0
        For Each DR As DataRow In _Accumulator_DataSet.Tables("Table1").Rows
            Ln += 1
            Try
                Try
                    ' An empty Date cell holds DBNull, so the DirectCast throws and the line is
                    ' reported as having no date.
                    X = DirectCast(DR.Item("Date"), String)
                Catch ex As Exception
                    MsgBox("Line " & Ln.ToString.Trim & " does not have a date entered.")
                    Return False
                End Try

                If isZeroDate(X) = True Then
                    MsgBox("Line " & Ln.ToString.Trim & " does not have a date entered.")
                    Return False
                End If

                ' TryCast gives Nothing for DBNull, and the If operator turns that into an empty
                ' string so that Trim cannot fail.
                Y = If(TryCast(DR.Item("Units"), String), "")
                If Y.Trim = "" Then
                    MsgBox("Line " & Ln.ToString.Trim & " does not have the units entered.")
                    Return False
                End If
                If Not IsNumeric(Y) Then
                    MsgBox("Line " & Ln.ToString.Trim & " does not have the units entered.")
                    Return False
                End If
                ' "0.00" passes IsNumeric but CDec gives 0, so it is rejected, and so is "-1". All
                ' three unit checks show the same message.
                If CDec(Y) <= 0 Then
                    MsgBox("Line " & Ln.ToString.Trim & " does not have the units entered.")
                    Return False
                End If
            Catch ex As Exception
                'dont know if I should ignore or not
            End Try
        Next

        Return True 'all clear
    End Function

    ''' <summary>
    ''' Records which control asked for the close before closing, so closing-event code can read
    ''' _CloseCaller.
    ''' </summary>
    Public Sub CloseForm(caller As Object)

        _CloseCaller = caller
        Me.Close()
    End Sub
#End Region

#Region "Util Functions"
    Public Sub DisplayMode()
        ' Does nothing when no status-strip manager is attached.
        If _SSManager IsNot Nothing Then _SSManager.DataAccessModePanel.Text = ModeString(Mode)
    End Sub

    Private Sub DisplayEmployeeName(EmpName As String)
        Try
            ' Looks up the panel by the key "EmployeePanel". If the manager is Nothing or the
            ' panel is missing, the exception is swallowed and nothing is shown.
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Logging and the status bar sit in separate Try blocks, so a logging failure still lets the
    ''' message reach the status strip.
    ''' </summary>
    Public Sub DisplayStatus(message As String)
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
        End Try
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing rather than an empty array when no control qualifies.
    ''' </summary>
    Friend Function GetRequiredFields() As Control()
        Dim ReqList() As Control
        ReqList = Nothing


        Dim CurrLen As Integer = 0
        ' Only controls placed directly on the form are visited. Required controls inside panels
        ' or group boxes are not found. Visible is False for any control whose form is not shown.
        For Each CurrControl As Control In Me.Controls
            'Test to see if the control actually does anything
            If Not CurrControl.Tag Is Nothing AndAlso
                Not CurrControl.GetType Is GetType(TELTANORLabel) AndAlso
                CurrControl.Visible AndAlso
                CurrControl.Tag.GetType() Is GetType(System.String) AndAlso Trim(DirectCast(CurrControl.Tag, String)) = "R" Then

                ' Grows the array by one per match, so CurrLen always equals the number of
                ' controls collected.
                ReDim Preserve ReqList(CurrLen)
                ReqList(CurrLen) = CurrControl
                CurrLen += 1
            End If
        Next CurrControl

        Return ReqList
    End Function
#End Region

#Region "Form Specific Functions"
    ''' <summary>
    ''' Drops the limit record and unbinds the grid, so the screen shows nothing until GetData
    ''' reloads it. Clearing IsDirty here means nothing blanked out this way is offered for saving.
    ''' </summary>
    Private Sub ClearScreen()

        _MRCALimitRec = Nothing
        lblHeader.Text = ""
        lblOtherDist.Text = ""
        grdMain.DataSource = Nothing
        txtAllTotal.ClipText = "0.00"
        txtDistTotal.ClipText = "0.00"
        txtLimit.ClipText = "0.00"

        IsDirty = False

    End Sub

    ''' <summary>
    ''' Any exception thrown after ClearScreen ends the load silently and leaves the screen partly
    ''' filled. For example, a combo box with no selection makes SelectedValue.ToString throw.
    ''' </summary>
    Private Sub GetData()

        'Get the record from the DB
        Try

            ClearScreen()

            'Get the Account Limit record
            If Not GetLimitRecord(False) Then
                ' Tries GetLimitRecord(False) first and falls back to GetLimitRecord(True). Only
                ' when both fail does the load stop, with the grid still unbound.
                If Not GetLimitRecord(True) Then
                    MsgBox("Accumulator Limit master was not found.")
                    Exit Sub
                End If
            End If


            'now setup the display
            'We can show the retirement system and accumulator

            Dim WTmp As String
            WTmp = ""
            WTmp = "RS: " & cboRetSystem.SelectedValue.ToString
            WTmp = WTmp & "       AC: " & cboRetAC.SelectedValue.ToString

            WTmp = WTmp & "       Unit Type: "
            ' "P" and "L" both show Dollars. Any other code leaves nothing after "Unit Type: ",
            ' and the same holds for the period code below.
            Select Case _MRCALimitRec.MrlUnitType
                Case "D"
                    WTmp = WTmp & "Days"
                Case "H"
                    WTmp = WTmp & "Hours"
                Case "P"
                    WTmp = WTmp & "Dollars"
                Case "L"
                    WTmp = WTmp & "Dollars"
            End Select


            WTmp = WTmp & "       Period: "
            Select Case _MRCALimitRec.MrlPeriodType
                Case "M"
                    WTmp = WTmp & "Month"
                Case "Y"
                    WTmp = WTmp & "Year"
            End Select

            lblHeader.Text = WTmp

            ' The limit is displayed as stored and is not checked here against the totals.
            txtLimit.ClipText = _MRCALimitRec.MrlLimitAmount.ToString

            'Get the disposition records
            GetAccumRecords()

            Dim X As String
            X = ""
            ' Blank entries are skipped and the others are joined with ", ", so {"12", " ", "34"}
            ' gives "Other Acc Dists: 12, 34". When _OtherAccDist is Nothing the label is left
            ' empty.
            If IsNothing(_OtherAccDist) = False Then
                X = "Other Acc Dists: "
                Dim Z As Boolean
                Z = True
                For Each W As String In _OtherAccDist
                    If W.Trim <> "" Then
                        If Z Then
                            X = X & W
                            Z = False
                        Else
                            X = X & ", " & W
                        End If
                    End If
                Next
            End If
            lblOtherDist.Text = X


            'https://msdn.microsoft.com/en-us/library/ms171998.aspx

            'https://msdn.microsoft.com/en-us/library/aa479343.aspx

            SetupDataset()

            ' SetupDataset must run first, because it replaces _Accumulator_DataSet. "Table1" is
            ' the name the DataSet gives its first unnamed table.
            _AccumBindingSource.DataSource = _Accumulator_DataSet
            _AccumBindingSource.DataMember = "Table1"

            grdMain.DataSource = _AccumBindingSource
            grdMain.ReadOnly = False

            ' Totals are computed after binding, from the freshly loaded rows.
            BuildTotals()
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Other districts' total is _TotalAllDist minus _TotalThisDist, floored at zero. The district
    ''' total is the sum of the grid's Units. The overall total adds the two.
    ''' </summary>
    Private Sub BuildTotals()
        Dim AllTotalD As Decimal

        AllTotalD = CDec(0)
        Try
            ' For example, _TotalAllDist 100 and _TotalThisDist 40 give 60. Grid units of 25.50
            ' and 10.00 then show 35.50 for the district and 95.50 overall.
            AllTotalD = _TotalAllDist - _TotalThisDist
            If AllTotalD < 0 Then AllTotalD = 0
        Catch ex As Exception
        End Try


        Dim DistTotal As Decimal
        DistTotal = CDec(0)
        Try
            For Each DR As DataRow In _Accumulator_DataSet.Tables("Table1").Rows
                Dim X As Decimal
                X = CDec(0)
                Try
                    ' A blank or non-numeric Units cell makes CDec throw, so that row counts as 0
                    ' and the sum continues.
                    X = CDec(TryCast(DR.Item("Units"), String))
                Catch ex As Exception
                    'In case the user blanks it out, or something gets screwy
                End Try
                DistTotal += X

            Next
        Catch ex As Exception
        End Try
        txtDistTotal.ClipText = DistTotal.ToString
        txtAllTotal.ClipText = (AllTotalD + DistTotal).ToString

    End Sub

    ''' <summary>
    ''' Builds a fresh one-table DataSet from _RCAAccumRecs, with the dates and amounts
    ''' pre-formatted as display strings. If building fails, _Accumulator_DataSet is left as
    ''' Nothing.
    ''' </summary>
    Private Sub SetupDataset()

        Dim TmpDataTable As New DataTable
        Dim TmpDataRow As DataRow
        Dim TmpDataColumn As DataColumn

        Try
            _Accumulator_DataSet = New DataSet

            TmpDataColumn = New DataColumn
            TmpDataColumn.ColumnName = "Line"
            ' The Line column is numeric so that it sorts numerically in the grid. SaveData never
            ' reads it back.
            TmpDataColumn.DataType = System.Type.GetType("System.Decimal")
            TmpDataTable.Columns.Add(TmpDataColumn)

            TmpDataColumn = New DataColumn
            TmpDataColumn.ColumnName = "Date"
            TmpDataColumn.DataType = System.Type.GetType("System.String")
            TmpDataTable.Columns.Add(TmpDataColumn)

            TmpDataColumn = New DataColumn
            TmpDataColumn.ColumnName = "Units"
            TmpDataColumn.DataType = System.Type.GetType("System.String")
            TmpDataTable.Columns.Add(TmpDataColumn)

            ' These controls are never shown. They are used only to format values exactly as the
            ' screen controls do: the date through ValueOnScreen, and the amount with two decimals
            ' and no dollar sign or commas.
            Dim TmpDateType As New TELTANORSystem.GUI.Controls.TELTANORDateTimePicker2
            Dim TmpMoneyTextBoxControl As New TELTANORSystem.GUI.Controls.TELTANORMoneyTextBoxControl
            TmpMoneyTextBoxControl.DisplayZeroWhenEmpty = False
            TmpMoneyTextBoxControl.DisplayDollarSign = False
            TmpMoneyTextBoxControl.DisplayCommas = False
            TmpMoneyTextBoxControl.MoneyPrecision = 2
            TmpMoneyTextBoxControl.MaxAmount = 999999.99
            TmpMoneyTextBoxControl.MaxLength = 9
            TmpMoneyTextBoxControl.AllowNegativeNumbers = False

            Dim TmpCntr As Integer
            TmpCntr = 0
            Try
                ' If _RCAAccumRecs is Nothing, UBound throws and the Catch ends the loop, leaving
                ' an empty table rather than failing the load.
                For TmpIDX As Integer = 0 To UBound(_RCAAccumRecs)
                    With _RCAAccumRecs(TmpIDX)

                        TmpDataRow = TmpDataTable.NewRow
                        Try
                            TmpCntr = TmpCntr + 1
                            ' Line numbers are regenerated as 1 to n on every load, matching the
                            ' note in SaveData that they are not stored.
                            TmpDataRow("Line") = TmpCntr
                            TmpDateType.Value = .DraDatePaid
                            TmpDataRow("Date") = TmpDateType.ValueOnScreen

                            TmpMoneyTextBoxControl.ClipText = .DraAmount.ToString
                            TmpDataRow("Units") = TmpMoneyTextBoxControl.Text

                        Catch ex As Exception
                        End Try

                        ' The row is added even if formatting threw partway through. Its Date or
                        ' Units may then be empty, and ValidData will reject it on save.
                        TmpDataTable.Rows.Add(TmpDataRow)

                    End With
                Next
            Catch ex As Exception
            End Try

            ' AcceptChanges makes the freshly loaded rows count as unchanged, so only later user
            ' edits show up as row changes.
            TmpDataTable.AcceptChanges()

            ' The table has no name, so the DataSet names it "Table1". Every other lookup in this
            ' form depends on that name.
            _Accumulator_DataSet.Tables.Add(TmpDataTable)

        Catch ex As Exception
            ' On failure the DataSet is set to Nothing, and later code that uses it, such as
            ' BuildTotals and ValidData, runs inside exception handlers.
            _Accumulator_DataSet = Nothing

        End Try

    End Sub


    ''' <summary>
    ''' Moves only when the current employee is found in the pool and is not already first.
    ''' Otherwise the menu and toolbar are simply re-enabled and the form reactivated.
    ''' </summary>
    Private Sub ShowFirstEmployee()

        Dim TmpIDX As Integer, CurrentEmpIDX As Integer
        ' The menu and toolbar are disabled while the new employee loads, because GetRetMaster
        ' pumps messages and would otherwise accept further commands.
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False

        '#####################################

        TmpIDX = -1
        CurrentEmpIDX = -1
        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                ' Array.IndexOf matches by Equals, so a newly built Employee is found only if
                ' Employee compares by value. If it is not found, CurrentEmpIDX stays -1 and no
                ' move happens.
                CurrentEmpIDX = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            ' If the current index is 4, TmpIDX becomes 0. If it is 0 already, or unknown (-1),
            ' TmpIDX stays -1 and nothing is loaded.
            If CurrentEmpIDX >= 0 AndAlso CurrentEmpIDX <> 0 Then 'Not first and we know were we are now
                'Use first employee
                TmpIDX = 0
            End If

            If TmpIDX >= 0 Then
                ' Assigns through the CurrentEmployee property, whereas the search above reads the
                ' _CurrentEmployee field.
                CurrentEmployee = EDFromEmployeePoolArray(TmpIDX)
                GetRetMaster()
                LoadEmpFields()
                ' ClearScreen runs last, so after any move the grid is empty and the limit record
                ' is Nothing. Nothing in this method calls GetData.
                ClearScreen()
            End If
        End If

        '#####################################

        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Activate()
    End Sub

    Private Sub ShowPreviousEmployee()

        Dim TmpIDX As Integer, CurrentEmpIDX As Integer
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False

        '#####################################

        TmpIDX = -1
        CurrentEmpIDX = -1
        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                CurrentEmpIDX = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            ' A current index of 3 loads index 2. Index 0 or an unknown position leaves the
            ' employee unchanged.
            If CurrentEmpIDX >= 0 AndAlso CurrentEmpIDX <> 0 Then 'Not first and we know were we are now
                'Use previous employee
                TmpIDX = CurrentEmpIDX - 1
            End If

            If TmpIDX >= 0 Then
                CurrentEmployee = EDFromEmployeePoolArray(TmpIDX)
                GetRetMaster()
                LoadEmpFields()
                ClearScreen()
            End If
        End If

        '#####################################

        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Activate()
    End Sub

    Private Sub ShowLastEmployee()

        Dim TmpIDX As Integer, CurrentEmpIDX As Integer
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False

        '#####################################

        TmpIDX = -1
        CurrentEmpIDX = -1
        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                CurrentEmpIDX = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            ' Jumps to Length - 1 unless the current employee is already last or was not found. In
            ' a pool of 5, any index from 0 to 3 loads index 4.
            If CurrentEmpIDX >= 0 AndAlso CurrentEmpIDX < EmployeeLoader.EmployeePoolArray.Length - 1 Then 'Not last one and we know were we are now
                'Use last employee
                TmpIDX = EmployeeLoader.EmployeePoolArray.Length - 1
            End If

            If TmpIDX >= 0 Then
                CurrentEmployee = EDFromEmployeePoolArray(TmpIDX)
                GetRetMaster()
                LoadEmpFields()
                ClearScreen()
            End If
        End If

        '#####################################

        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Activate()
    End Sub

    Private Sub ShowNextEmployee()

        Dim TmpIDX As Integer, CurrentEmpIDX As Integer
        mnuMain.Enabled = False
        ToolStrip1.Enabled = False

        '#####################################

        TmpIDX = -1
        CurrentEmpIDX = -1
        If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
            Try
                CurrentEmpIDX = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
            Catch ex As Exception
            End Try

            ' In a pool of 5, index 3 loads index 4, while index 4 or an unknown position loads
            ' nothing.
            If CurrentEmpIDX >= 0 AndAlso CurrentEmpIDX < EmployeeLoader.EmployeePoolArray.Length - 1 Then 'Not last one and we know were we are now
                'Use next employee
                TmpIDX = CurrentEmpIDX + 1
            End If

            If TmpIDX >= 0 Then
                CurrentEmployee = EDFromEmployeePoolArray(TmpIDX)
                GetRetMaster()
                LoadEmpFields()
                ClearScreen()
            End If
        End If

        '#####################################

        mnuMain.Enabled = True
        ToolStrip1.Enabled = True
        Activate()
    End Sub

    ''' <summary>
    ''' IDX must be a valid index into EmployeePoolArray. The callers guarantee this by computing it
    ''' from the array's own length and the found position.
    ''' </summary>
    Private Function EDFromEmployeePoolArray(IDX As Integer) As Employee.EMP_DATA

        Return Employee.ToStructure(EmployeeLoader.EmployeePoolArray(IDX))

    End Function


#End Region

#Region "DB Functions"
    ''' <summary>
    ''' Switching to Blocks and setting Value to 0 before Marquee resets any earlier pegged value,
    ''' because Marquee style ignores Value.
    ''' </summary>
    Private Sub StartProgress()
        tspProgress.Style = ProgressBarStyle.Blocks
        tspProgress.Value = 0
        tspProgress.Style = ProgressBarStyle.Marquee
        tspProgress.Visible = True
    End Sub

    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
        Try
            tspProgress.Style = ProgressBarStyle.Blocks
            ' Setting 100 assumes the bar's Maximum is still the default of 100, since a Value
            ' above Maximum throws. The Catch still hides the bar in that case.
            If Peg Then tspProgress.Value = 100
            tspProgress.Visible = False
        Catch ex As Exception
            tspProgress.Visible = False
        End Try
    End Sub

    Private Sub GetRetMaster()
        Dim Rm As New RetMaster
        Dim RmSP As RetMaster.RetMasterSearchParms

        ' Returns at once if a search is already running. DoEvents in the wait loop below can
        ' otherwise let a second call start a new search on top of it.
        If _IsSearching Or _IsProcessing Then
            Exit Sub
        End If

        'Set the search parameters
        RmSP = _RetMaster.SearchParms
        RmSP.SSN = _CurrentEmployee.SSN
        RmSP.District = _CurrentEmployee.District
        RmSP.Status = "  "
        ' The parameters are copied, changed and written back, so the change takes effect even if
        ' the parameter type is a value type.
        _RetMaster.SearchParms = RmSP

        Try
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            _IsSearching = True
            _IsProcessing = False
            StartProgress()
            _RetMaster.GetRecords(_MySocketProxy)

            ' The loop ends only when both flags are False, or when an exception leaves it. While
            ' it spins, only event code run by DoEvents, such as the attached handler, can change
            ' them.
            Do While _IsSearching = True Or _IsProcessing = True
                Application.DoEvents()
            Loop

        Catch ex As Exception
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
            ' After a failure the master list becomes a zero-length array and both flags are
            ' cleared, so the busy check at the top of this method no longer blocks later calls.
            ReDim _RetMasters(-1)
            _IsSearching = False
            _IsProcessing = False
            Exit Try
        Finally
            CloseProgress()
        End Try
    End Sub


#End Region

End Class
