' Edits one employee's retirement master record (the name fields) and, after a search, the
' matching detail lines in a grid, reading and writing both through ArizonaServerCalls. Load fills
' the master fields and sets the mode: change when a record comes back with an SSN, append when it
' does not, and view left as given. Search loads the lines that match the payroll, year and
' period-end filters, and Add Line and Delete Line edit that table in place. Save validates,
' writes the master and then the lines, and reloads. _InitialLoad brackets the form's own loads so
' they neither set _IsDirty nor run cell validation.
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Common
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases.RETSYS

Friend Class frmAZASRS
    Inherits Form

    ''' <summary>
    ''' Caption text for the form. It is the trimmed description of the link node given to the
    ''' constructor, or _DEFAULTDESC when the form was opened without one. setupFormCaption hands it
    ''' to CoreRoutines.SetupFormCaption.
    ''' </summary>
    Private Function Description() As String

        If _LN Is Nothing Then
            Description = _DEFAULTDESC
        Else

            Description = Trim(_LN.Description)

        End If
    End Function

    Private _Mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
    ''' <summary>
    ''' Setting Mode refreshes the status strips for the new mode. Except while _InitialLoad is
    ''' True, it also re-runs EnableDisableFields so the save commands, grid and line buttons follow
    ''' the mode. The first set comes from the constructor, before Load has created _SSManager, so
    ''' the status-strip call throws on Nothing and the empty Catch swallows it. The field update
    ''' still runs then, because _InitialLoad is still False.
    ''' </summary>
    Public Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE

        Get
            Return _Mode
        End Get

        Set(value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)

            _Mode = value
            Try
                _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, TELTANORStatusStripMode.Standard, Me.Mode)
            Catch ex As Exception
            End Try

            'Only want to do this functionality on the second pass
            If Not _InitialLoad Then

                EnableDisableFields()

            End If
        End Set
    End Property

    ''' <summary>
    ''' Set by user edits to the name boxes, grid edits, and line add or delete. Cleared by GetData
    ''' and by a save-and-close. FormClosing asks about saving only when this is True.
    ''' </summary>
    Dim _IsDirty As Boolean = False
    ''' <summary>
    ''' Link node passed to the constructor; Description reads its text for the caption.
    ''' </summary>
    Dim _LN As LinkNode


    ''' <summary>
    ''' Created in SetUpStatusStrips during Load; Nothing before that, which the Mode setter's Try
    ''' absorbs.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager

    ''' <summary>
    ''' True while the form itself fills controls or the grid: Load, Search, Add Line and the reload
    ''' after a save. While it is set, the name TextChanged handlers do not mark the form dirty,
    ''' CellValidating does nothing, and the Mode setter skips EnableDisableFields.
    ''' </summary>
    Dim _InitialLoad As Boolean = False
    ''' <summary>
    ''' Becomes True on the first search and is not reset anywhere in this form. Until then
    ''' EnableDisableFields keeps Add Line and Delete Line off, whatever the mode.
    ''' </summary>
    Dim _SearchPerformed As Boolean = False
    ''' <summary>
    ''' Progress bar panel taken from the status strip manager and set up as a hidden marquee in
    ''' SetUpStatusStrips.
    ''' </summary>
    Private _tspProgress As ToolStripProgressBar

    ''' <summary>
    ''' Caption text used when no link node was given.
    ''' </summary>
    Dim _DEFAULTDESC As String = "Update Arizona Retirement Master Record"
    ''' <summary>
    ''' Supplies the District and SSN that key both the master and the detail requests, and the name
    ''' shown in the upper status strip.
    ''' </summary>
    Dim _CurrentEmployee As Employee.EMP_DATA

    ''' <summary>
    ''' Used once, by SetUpStatusStrips, to get the two SSN text parts shown after the employee
    ''' name.
    ''' </summary>
    Dim _SSNClass As New SSNClass

    ''' <summary>
    ''' Holds the master request and the Record the server returned. SaveData edits that Record and
    ''' sends the same object back, so GetMasterData must have loaded it first.
    ''' </summary>
    Dim _holdRetMasterData As ArizonaServerCalls.RetMasterData
    ''' <summary>
    ''' Stays Nothing until the first search. After that, its RetDetailTable is the grid's data, and
    ''' it is what SaveData sends in change mode.
    ''' </summary>
    Dim _holdRetDetailData As ArizonaServerCalls.RetDetailData

    ''' <summary>
    ''' The money columns that FormatMainGrid adds get their digit, length and sign limits by column
    ''' index in grdMain_EditingControlShowing, not here.
    ''' </summary>
    Private _RptPayrollCol As New TELTANORMoneyTextBoxColumn2
    Private _RptYearCol As New TELTANORMoneyTextBoxColumn2
    Private _RSCol As New TELTANORMoneyTextBoxColumn2
    Private _ACCol As New TELTANORMoneyTextBoxColumn2
    Private _CCCol As New TELTANORMoneyTextBoxColumn2
    Private _PayrollGrossCol As New TELTANORMoneyTextBoxColumn2
    Private _EmployeeContributionCol As New TELTANORMoneyTextBoxColumn2
    Private _EmployerContributionCol As New TELTANORMoneyTextBoxColumn2
    Private _EmployeeLTDContributionCol As New TELTANORMoneyTextBoxColumn2
    Private _EmployerLTDContributionCol As New TELTANORMoneyTextBoxColumn2
    Private _EmployeeTypeCol As New TELTANORMoneyTextBoxColumn2
    Private _PayTypeCol As New TELTANORMoneyTextBoxColumn2
    Private _ACRCol As New TELTANORMoneyTextBoxColumn2
    Private _HourlyRateCol As New TELTANORMoneyTextBoxColumn2
    Private _HoursWorkedCol As New TELTANORMoneyTextBoxColumn2
    Private _PayrollTaxableGrossCol As New TELTANORMoneyTextBoxColumn2
    Private _ExRtCol As New DataGridViewComboBoxColumn
    Private _OACol As New DataGridViewComboBoxColumn
    Private _PayPeriodEndCol As New TELTANORDateTimePicker2Column

    ''' <summary>
    ''' Grid column indexes, in the order FormatMainGrid adds the columns. The
    ''' EditingControlShowing, CellValidating and Dirty handlers switch on the same indexes as
    ''' literal numbers, so adding, removing or reordering a column in FormatMainGrid means changing
    ''' those cases too. A user dragging columns on screen changes only DisplayIndex, not these
    ''' indexes.
    ''' </summary>
    Private Const CTransactionType As Integer = 0
    Private Const CPayPeriodend As Integer = 1
    Private Const CRptPayroll As Integer = 2
    Private Const CRptYear As Integer = 3
    Private Const CWarNo As Integer = 4
    Private Const CContract As Integer = 5
    Private Const CPayrollGross As Integer = 6
    Private Const CEmpeRetAmt As Integer = 7
    Private Const CEmprRetAmt As Integer = 8
    Private Const CEmpeLtdAmt As Integer = 9
    Private Const CEmprLtdAmt As Integer = 10
    Private Const CACRAmt As Integer = 11
    Private Const CRTW As Integer = 12
    Private Const CHoursWorked As Integer = 13
    Private Const CPayType As Integer = 14
    Private Const CEmpType As Integer = 15
    Private Const CSeqNo As Integer = 16

    'Standard Form Functions
    Public Sub New(ByVal mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE, ByVal pLN As LinkNode, ByVal pCurrEmp As Employee.EMP_DATA)

        ' MyBase.New and InitializeComponent must run before Mode is set, because the Mode setter
        ' calls EnableDisableFields, which touches the menu, toolbar and grid controls.
        MyBase.New()

        InitializeComponent()

        ' _LN and _CurrentEmployee are assigned after Mode. The setter reads neither of them, and
        ' Load, which does read them, runs only later.
        Me.Mode = mode
        _LN = pLN
        _CurrentEmployee = pCurrEmp

    End Sub

    ''' <summary>
    ''' A key press or mouse click that reaches the form clears the status message, such as the "Add
    ''' Successful" text SaveData leaves.
    ''' </summary>
    Private Sub frmPayTrans_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SetFormDisplayStatus(Me, "")
    End Sub

    Private Sub frmPayTrans_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseClick
        SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' Order matters. SetUpStatusStrips creates _SSManager, which the Mode setter uses once
    ''' GetMasterData changes the mode. FormatMainGrid builds the columns before any search binds
    ''' data. The filter boxes get their defaults before the master lookup. The grid stays empty
    ''' until the user searches.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetupIcons()
        LoadDropdowns()
        LoadSettings()
        SetUpStatusStrips()
        setupFormCaption()

        ' Grid output files go to the temp folder under TELTANORGlobal.TELTANORPathDataQCCUser.
        grdMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"

        FormatMainGrid()

        ' Search filters start with no period-end date, the year from getFullYear of the user's
        ' year, and the current month as two digits, so in March the payroll box reads 03.
        qdpPeriodEndDate.ClearDate()
        txtRepYear.Text = getFullYear(TELTANORClass.UserYear)
        txtRepPayroll.Text = DateTime.Today.Month.ToString.PadLeft(2, "0"c)
        txtDistCode.Text = TELTANORClass.UserDiNo

        'Set up grid data here...
        _InitialLoad = True

        ' Loading under _InitialLoad stops the name TextChanged handlers from marking the form
        ' dirty, and stops a mode change here from re-running EnableDisableFields. The enabled
        ' states then stay as the constructor's call set them until the next search, line edit or
        ' save.
        GetMasterData()

        _InitialLoad = False


    End Sub

    ''' <summary>
    ''' Cancel keeps the form open. Yes saves through SaveData(True) and keeps the form open if
    ''' validation or the save fails. No closes without saving. Window and grid settings are saved
    ''' on every path that lets the form close, including when nothing was dirty.
    ''' </summary>
    Private Sub frmPayTrans_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


        If _IsDirty Then
            'Prompt for save
            Dim DR As DialogResult = MessageBox.Show("You have unsaved changes. Do you want to save them before closing?", _
                            "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, _
                             MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                             0, Nothing, System.Drawing.ContentAlignment.TopLeft, Windows.Forms.ImageLayout.Center)


            If DR = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            ElseIf DR = Windows.Forms.DialogResult.Yes Then

                If Not SaveData(True) Then
                    e.Cancel = True
                    Exit Sub
                End If

            End If


        End If

        SaveSettings()


    End Sub

    ''' <summary>
    ''' Marks a search as done, which lets EnableDisableFields turn the line buttons on, and reloads
    ''' the lines with _InitialLoad set so CellValidating ignores the rebinding. Unsaved grid edits
    ''' are dropped without a prompt, because GetData replaces the detail data and clears _IsDirty.
    ''' </summary>
    Private Sub tsmSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSearch.Click, tsbSearch.Click
        'Get The Data
        _SearchPerformed = True
        _InitialLoad = True
        GetData()
        _InitialLoad = False

    End Sub

    ''' <summary>
    ''' The three name boxes mark the form dirty on user edits. The values Load writes into them do
    ''' not count, because _InitialLoad is True at that time.
    ''' </summary>
    Private Sub txtLastName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged
        If Not _InitialLoad Then
            _IsDirty = True
        End If
    End Sub

    Private Sub txtFirstName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirstName.TextChanged
        If Not _InitialLoad Then
            _IsDirty = True
        End If

    End Sub

    Private Sub txtMiddleInit_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMiddleInit.TextChanged
        If Not _InitialLoad Then
            _IsDirty = True
        End If
    End Sub
    ''' <summary>
    ''' Appends a line to the detail table. The defaults are: transaction type 1, period end today,
    ''' warrant eight zeros, contract blank, every amount and hours 0.00, and SeqNo from
    ''' GetNextSeqNum. Report payroll, report year, pay type and emp type start blank, so ValidData
    ''' rejects the line until the user fills them. EnableDisableFields keeps this button off until
    ''' a search has created the table.
    ''' </summary>
    Private Sub tsbAddLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddLine.Click
        Try

            ' Set so validation ignores the grid changes from adding the row and moving to it. The
            ' inner Catch means it is cleared again even if building the row fails.
            _InitialLoad = True

            Dim DR As DataRow
            Try

                DR = _holdRetDetailData.RetDetailTable.NewRow()

                DR.Item("TransactionType") = "1"
                DR.Item("PayPeriodEnd") = DateTime.Today
                DR.Item("RptPayroll") = ""
                DR.Item("RptYear") = ""
                DR.Item("WrNo") = "00000000"
                DR.Item("SeqNo") = _holdRetDetailData.GetNextSeqNum
                DR.Item("RptContract") = ""
                DR.Item("PayrollGross") = "0.00"
                DR.Item("EmpeRetAmt") = "0.00"
                DR.Item("EmprRetAmt") = "0.00"
                DR.Item("EmpeLtdAmt") = "0.00"
                DR.Item("EmprLtdAmt") = "0.00"
                DR.Item("ACRAmt") = "0.00"
                DR.Item("RTW") = ""
                DR.Item("HoursWorked") = "0.00"
                DR.Item("PayType") = ""
                DR.Item("EmpType") = ""


                _holdRetDetailData.RetDetailTable.Rows.Add(DR)

                ' Marked dirty before the move, so the new line counts as unsaved even if GoToRow
                ' fails.
                _IsDirty = True

                ' Moves the current row to the last grid row.
                grdMain.GoToRow(grdMain.RowCount - 1)

                EnableDisableFields()

            Catch ex As Exception

            End Try


            _InitialLoad = False

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Deletes every live detail row whose SeqNo matches the hidden SeqNo cell of the current grid
    ''' row, so duplicate SeqNo values would all be deleted. Rows already marked Deleted are
    ''' skipped, because reading their Current version throws. By DataRow.Delete rules, rows loaded
    ''' from the server stay in the table marked Deleted, while rows added since the last
    ''' AcceptChanges are removed outright.
    ''' </summary>
    Private Sub tsbDeleteLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeleteLine.Click

        Try

            ' With no rows there is nothing to delete, and no prompt is shown.
            If grdMain.RowCount < 1 Then Exit Try

            If MsgBox("Are you sure you want to delete the selected row from the grid?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then

                Dim sUnitQue As String = ""
                Try
                    ' CSeqNo is the hidden SeqNo column. If no current row can be read,
                    ' sUnitQue stays empty and only a row with an empty SeqNo could match.
                    sUnitQue = grdMain.GetCellValue(CSeqNo, grdMain.GetCurrentRow).ToString
                Catch ex As Exception
                End Try

                For Each dr As DataRow In _holdRetDetailData.RetDetailTable.Rows
                    Try
                        If dr.RowState <> DataRowState.Deleted Then
                            If dr.Item("SeqNo", DataRowVersion.Current).ToString = sUnitQue Then
                                dr.Delete()
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                Next

                ' The form is marked dirty whenever the user confirms, even if no row matched the
                ' SeqNo.
                _IsDirty = True


                EnableDisableFields()

            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets up the money editor for each numeric column when editing starts. Column 6 allows up to
    ''' 99999999.99 with a sign: 12 characters, which is the 11 of that amount plus a minus. Columns
    ''' 7 to 11 allow 9999999.99 in 11 characters. Column 13 allows 999.99 in 6 characters with no
    ''' sign. If the editor is not a money control, TryCast gives Nothing and the first property set
    ''' throws into the empty Catch.
    ''' </summary>
    Private Sub grdMain_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grdMain.EditingControlShowing
        Try
            Dim iCol As Integer = grdMain.GetCurrentColumn()

            Select Case grdMain.GetCurrentColumn()

                ' Report payroll, report year, pay type and emp type take whole numbers from 0 to
                ' 99 with no sign, and show blank rather than 0 when empty.
                Case 2, 3, 14, 15

                    Dim txtMon As TELTANORMoneyTextBoxEditingControl = TryCast(e.Control, TELTANORMoneyTextBoxEditingControl)

                    txtMon.DisplayZeroWhenEmpty = False
                    txtMon.DisplayDollarSign = False
                    txtMon.DisplayCommas = False
                    txtMon.MoneyPrecision = 0
                    txtMon.MaxAmount = 99.0
                    txtMon.MaxLength = 2
                    txtMon.AllowNegativeNumbers = False

                Case 6

                    Dim txtMon As TELTANORMoneyTextBoxEditingControl = TryCast(e.Control, TELTANORMoneyTextBoxEditingControl)

                    txtMon.DisplayZeroWhenEmpty = True
                    txtMon.DisplayDollarSign = False
                    txtMon.DisplayCommas = False
                    txtMon.MoneyPrecision = 2
                    txtMon.MaxAmount = 99999999.99
                    txtMon.MaxLength = 12
                    txtMon.AllowNegativeNumbers = True

                ' The four contribution amounts and ACR share one format: two decimals, negatives
                ' allowed, zero shown when empty.
                Case 7, 8, 9, 10, 11

                    Dim txtMon As TELTANORMoneyTextBoxEditingControl = TryCast(e.Control, TELTANORMoneyTextBoxEditingControl)

                    txtMon.DisplayZeroWhenEmpty = True
                    txtMon.DisplayDollarSign = False
                    txtMon.DisplayCommas = False
                    txtMon.MoneyPrecision = 2
                    txtMon.MaxAmount = 9999999.99
                    txtMon.MaxLength = 11
                    txtMon.AllowNegativeNumbers = True

                Case 13

                    Dim txtMon As TELTANORMoneyTextBoxEditingControl = TryCast(e.Control, TELTANORMoneyTextBoxEditingControl)

                    txtMon.DisplayZeroWhenEmpty = True
                    txtMon.DisplayDollarSign = False
                    txtMon.DisplayCommas = False
                    txtMon.MoneyPrecision = 2
                    txtMon.MaxAmount = 999.99
                    txtMon.MaxLength = 6
                    txtMon.AllowNegativeNumbers = False

            End Select


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When the user leaves a numeric cell, copies the editor's formatted text back into it.
    ''' Two-digit columns are zero-padded and written only when the number changed: typing 7 over 07
    ''' leaves the cell alone, since both convert to 7, while 7 over 08 stores 07. Amount columns 6
    ''' to 11 are copied as formatted. Hours in column 13 are padded to three characters, so 5
    ''' becomes 005. A blank editor leaves columns 2, 3, 13, 14 and 15 unchanged. Any conversion or
    ''' cast failure is swallowed, and the cell keeps its value.
    ''' </summary>
    Private Sub grdMain_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdMain.CellValidating
        If Not _InitialLoad Then


            Try
                grdMain.EndEdit()

                Dim columnIndex As Integer = e.ColumnIndex
                Select Case columnIndex
                    Case 2, 3, 14, 15
                        Dim c As TELTANORMoneyTextBoxEditingControl = DirectCast(DirectCast(sender, TELTANORGridNET).EditingControl, TELTANORMoneyTextBoxEditingControl)
                        If c.FormattedValue.Trim <> "" Then
                            If CInt(c.FormattedValue) <> CInt(grdMain.GetCellValue(e.ColumnIndex, e.RowIndex).ToString) Then
                                grdMain.SetCellValue(e.ColumnIndex, e.RowIndex, c.FormattedValue.PadLeft(2, "0"c))
                            End If
                        End If

                    Case 6, 7, 8, 9, 10, 11
                        Dim c As TELTANORMoneyTextBoxEditingControl = DirectCast(DirectCast(sender, TELTANORGridNET).EditingControl, TELTANORMoneyTextBoxEditingControl)
                        grdMain.SetCellValue(e.ColumnIndex, e.RowIndex, c.FormattedValue)

                    Case 13

                        Dim c As TELTANORMoneyTextBoxEditingControl = DirectCast(DirectCast(sender, TELTANORGridNET).EditingControl, TELTANORMoneyTextBoxEditingControl)
                        If c.FormattedValue.Trim <> "" Then
                            grdMain.SetCellValue(e.ColumnIndex, e.RowIndex, c.FormattedValue.PadLeft(3, "0"c))

                        End If

                End Select

            Catch ex As Exception

            End Try

        End If
    End Sub

    ''' <summary>
    ''' Marks the form dirty when the grid raises Dirty with the current column anywhere from 0 to
    ''' 16, the seventeen columns FormatMainGrid builds. A Dirty event raised while GetData rebinds
    ''' does no lasting harm, because GetData clears _IsDirty at its end.
    ''' </summary>
    Private Sub grdMain_Dirty(ByVal Reason As String) Handles grdMain.Dirty
        Try
            Select Case grdMain.GetCurrentColumn()

                Case 0
                    _IsDirty = True

                Case 1
                    _IsDirty = True

                Case 2
                    _IsDirty = True

                Case 3
                    _IsDirty = True

                Case 4
                    _IsDirty = True

                Case 5
                    _IsDirty = True

                Case 7
                    _IsDirty = True

                Case 8
                    _IsDirty = True

                Case 9
                    _IsDirty = True

                Case 10
                    _IsDirty = True

                Case 11
                    _IsDirty = True

                Case 13
                    _IsDirty = True

                Case 6
                    _IsDirty = True

                Case 12
                    _IsDirty = True

                Case 14
                    _IsDirty = True

                Case 15
                    _IsDirty = True

                Case 16
                    _IsDirty = True

            End Select

        Catch ex As Exception

        End Try
    End Sub

#Region "Save Menu and Buttons Event"

    ''' <summary>
    ''' The wait cursor serves as a guard, so a second click while a save is running does nothing.
    ''' Finally restores the default cursor on every exit, including the Exit Sub. The result of
    ''' SaveData can be ignored here, because SaveData shows its own messages and reloads after a
    ''' successful save.
    ''' </summary>
    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles tsbSave.Click, mnuSave.Click
        'save the data
        If Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Cursor = Cursors.WaitCursor
            SaveData(False)
            Exit Sub
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Closes only after a successful save. SaveData(True) clears _IsDirty, so the Close that
    ''' follows does not prompt again in FormClosing.
    ''' </summary>
    Private Sub tsbSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles tsbSaveClose.Click, mnuSaveClose.Click

        If Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Cursor = Cursors.WaitCursor
            If SaveData(True) Then
                Close()
            End If
            Exit Sub
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Close Menu and Buttons Event"
    ''' <summary>
    ''' Close raises FormClosing, which asks about unsaved changes and may cancel the close.
    ''' </summary>
    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click, mnuClose.Click

        If Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Cursor = Cursors.WaitCursor
            Close()
            Exit Sub
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#Region "Print Menu and Buttons Events"

    ''' <summary>
    ''' Grid output and form printing use the same wait-cursor guard as the save buttons.
    ''' </summary>
    Private Sub mnuGridOutput_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click
        If Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Cursor = Cursors.WaitCursor
            grdMain.OutputGrid()
            Exit Sub
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click, mnuPrint.Click

        If Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Cursor = Cursors.WaitCursor
            TELTANORFormPrinter.PrintForm(Me, True, True)
            Exit Sub
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

#End Region


#Region "Get, Save, and Validate Functions"

    ''' <summary>
    ''' Replaces the master request with one keyed by the employee's district and SSN, and asks the
    ''' server for it. A Record with a DrmSsn means a master exists. The SSN is then shown as 3-2-4
    ''' digits, for example 123456789 as 123-45-6789, the names are filled in, and the mode becomes
    ''' change unless viewing. Without a DrmSsn the mode becomes append. If the call returns False,
    ''' the controls and the mode are left as they were.
    ''' </summary>
    Private Sub GetMasterData()

        _holdRetMasterData = Nothing

        _holdRetMasterData = New ArizonaServerCalls.RetMasterData

        With _holdRetMasterData

            .District = _CurrentEmployee.District
            .SSN = _CurrentEmployee.SSN

        End With

        If ArizonaServerCalls.GetRetMasterRecord(_holdRetMasterData) Then


            With _holdRetMasterData.Record

                If Not IsNothing(.DrmSsn) Then
                    txtSSN.Text = Mid(.DrmSsn, 1, 3) & "-" & _
                                            Mid(.DrmSsn, 4, 2) & "-" & _
                                            Mid(.DrmSsn, 6, 4)
                    txtLastName.Text = .DrmLastName
                    txtFirstName.Text = .DrmFirstName
                    txtMiddleInit.Text = .DrmMidInit

                    If Mode <> DATA_FORM_MODE.VIEW_MODE Then
                        Mode = DATA_FORM_MODE.CHANGE_MODE
                    End If

                Else

                    ' In view mode a missing master leaves the SSN and name boxes untouched and
                    ' the mode unchanged.
                    If Mode <> DATA_FORM_MODE.VIEW_MODE Then

                        Mode = DATA_FORM_MODE.APPEND_MODE

                        txtSSN.Text = Mid(_CurrentEmployee.SSN, 1, 3) & "-" & _
                                      Mid(_CurrentEmployee.SSN, 4, 2) & "-" & _
                                      Mid(_CurrentEmployee.SSN, 6, 4)


                        With _holdRetMasterData.Record

                            ' Seeds the Record so SaveData can complete it. SaveData sets DrmSsn
                            ' and DrmDiNo again before the add, taking the district from
                            ' TELTANORClass.UserDiNo.
                            .DrmSsn = _CurrentEmployee.SSN
                            .DrmDiNo = _CurrentEmployee.District
                            .DrmFirstName = ""
                            .DrmLastName = ""
                            .DrmMidInit = ""

                        End With


                    End If

                End If


            End With

        End If

    End Sub

    ''' <summary>
    ''' Builds a new detail request from the employee and the three filter boxes, asks the server
    ''' for matching lines and binds them to grdMain. Blank filters go out as empty strings. Payroll
    ''' is padded to two digits and year to four, so 7 goes out as 07 and 24 as 0024. The new
    ''' request replaces the old one even when the call returns False. In every case _IsDirty is
    ''' cleared and the enabled states are refreshed for the current mode.
    ''' </summary>
    Private Sub GetData()

        _holdRetDetailData = Nothing

        _holdRetDetailData = New ArizonaServerCalls.RetDetailData

        With _holdRetDetailData

            .District = _CurrentEmployee.District
            .SSN = _CurrentEmployee.SSN
            If txtRepPayroll.Text.Trim = "" Then
                .Payroll = ""
            Else
                .Payroll = txtRepPayroll.Text.Trim.PadLeft(2, "0"c)
            End If


            If txtRepYear.Text.Trim = "" Then
                .Year = ""
            Else
                .Year = txtRepYear.Text.Trim.PadLeft(4, "0"c)
            End If

            ' The cleared picker shows the framework's zero date and sends an empty filter.
            If qdpPeriodEndDate.DateOnScreen = TELTANORDateTimePicker.ZERO_DATE Then
                .PeriodEndDate = ""
            Else
                .PeriodEndDate = getCCYYMMDDStringFromDate(qdpPeriodEndDate.DateOnScreen)
            End If

        End With

        ' Only a successful call re-sorts and rebinds. On failure the grid keeps the DataSource it
        ' had before.
        If ArizonaServerCalls.GetRetDetailRecord(_holdRetDetailData) Then

            Dim sSort As String = ""
            Dim sDirection As String = ""
            Dim Mask As String = ""


            sSort = "SeqNo"
            sDirection = " ASC"
            Mask = "{0} {1}"
            ' The format yields "SeqNo  ASC", with two spaces because sDirection starts with one,
            ' and DataView accepts that. A BindingSource over a DataTable shows its DefaultView,
            ' so the grid lists the lines by SeqNo.
            _holdRetDetailData.RetDetailTable.DefaultView.Sort = String.Format(Mask, sSort, sDirection)

            Dim BS As New BindingSource
            BS = New BindingSource
            BS.DataSource = _holdRetDetailData.RetDetailTable

            grdMain.DataSource = BS

        End If


        _IsDirty = False

        EnableDisableFields()

    End Sub

    ''' <summary>
    ''' Validates, then writes according to Mode. Append adds the master record and sends no lines.
    ''' Change rewrites the master when a name differs and then sends the whole detail table if a
    ''' search loaded one. A plain save reloads from the server and leaves nothing dirty.
    ''' SaveAndClose only clears _IsDirty, since the form is about to close. A failure shows the
    ''' returned DBError and returns False with the form as it was. In any other mode nothing is
    ''' written, and the function ends returning False, Boolean's default.
    ''' </summary>
    Private Function SaveData(ByVal SaveAndClose As Boolean) As Boolean

        'Validate data
        If Not ValidData() Then Return False

        'If mode is append go to master and if not found add it if found change it
        'if mode is change then go right to the detail for a change of what you have!!!!!!!

        If Mode = DATA_FORM_MODE.APPEND_MODE Then
            'We  know the master record is NOT TO BE FOUND
            ' and we know how to associate the detail record with it
            'Just do the work and assume the master record was added and start calling them CHANGES!!!!!!!!!!!!!!

            With _holdRetMasterData.Record
                ' The name boxes and the employee SSN overwrite what GetMasterData seeded. The
                ' district comes from TELTANORClass.UserDiNo.
                .DrmLastName = txtLastName.Text.Trim
                .DrmFirstName = txtFirstName.Text.Trim
                .DrmMidInit = txtMiddleInit.Text.Trim
                .DrmSsn = _CurrentEmployee.SSN
                .DrmDiNo = TELTANORClass.UserDiNo
            End With

            _holdRetMasterData.UpdateType = ArizonaServerCalls.RetMasterData.TypeOfUpdate.Add

            'Now the add takes place. 
            If Not ArizonaServerCalls.UpdateRetMasterRecord(_holdRetMasterData) Then
                MsgBox(_holdRetMasterData.DBError, MsgBoxStyle.OkOnly, "")
                Return False
            End If

            If SaveAndClose Then
                _IsDirty = False
            Else

                'if save - user will be coming back in with change mode so re-initialize - start again completely
                _InitialLoad = True

                ' With the master now stored, GetMasterData finds it and switches Mode to change
                ' without refreshing the controls, because _InitialLoad is set. GetData then
                ' reloads the lines, and its EnableDisableFields call applies the change-mode
                ' states.
                GetMasterData()

                'Really if you can update the master there is no reason to have a detail without a master so start again completely

                GetData()

                _InitialLoad = False


            End If

            SetFormDisplayStatus(Me, "Add Successful")
            Return True

        ElseIf Mode = DATA_FORM_MODE.CHANGE_MODE Then

            'Do we need to change the master record - write out a change to the name???????

            If (txtLastName.Text.Trim <> _holdRetMasterData.Record.DrmLastName.Trim) _
            OrElse (txtFirstName.Text.Trim <> _holdRetMasterData.Record.DrmFirstName.Trim) _
            OrElse (txtMiddleInit.Text.Trim <> _holdRetMasterData.Record.DrmMidInit.Trim) Then

                ' The master is rewritten only when a trimmed name differs from the loaded Record.
                ' Since both sides are trimmed, changing "Lee " to "Lee" is not a change.
                With _holdRetMasterData.Record

                    .DrmLastName = txtLastName.Text.Trim
                    .DrmFirstName = txtFirstName.Text.Trim
                    .DrmMidInit = txtMiddleInit.Text.Trim

                End With

                _holdRetMasterData.UpdateType = ArizonaServerCalls.RetMasterData.TypeOfUpdate.Change
                If Not ArizonaServerCalls.UpdateRetMasterRecord(_holdRetMasterData) Then
                    MsgBox(_holdRetMasterData.DBError, MsgBoxStyle.OkOnly, "")
                    Return False
                End If

            End If

            'If not just go right to the (needs to be added - assume this to be added but if not the finding of it will do it for you) or changed detail record
            ' Before a search there is no detail table, so only the master name is saved.
            If _holdRetDetailData IsNot Nothing AndAlso Not ArizonaServerCalls.UpdateRetDetailRecord(_holdRetDetailData) Then
                MsgBox(_holdRetDetailData.DBError, MsgBoxStyle.OkOnly, "")
                Return False
            End If

            ' Only the lines are reloaded here. The master Record in memory already holds the
            ' names just sent.
            If SaveAndClose Then
                _IsDirty = False
            Else

                'if save - user will be coming back in do not have any dirty data yet

                _InitialLoad = True

                GetData()

                _InitialLoad = False

            End If

            SetFormDisplayStatus(Me, "Update Successful")
            Return True

        End If

    End Function

    ''' <summary>
    ''' First and last name are required in every mode. Line checks run only when the mode is not
    ''' append and a search has loaded lines. They cover rows not marked Deleted, and the first
    ''' failing rule shows a message with the row's position and returns False. Rows whose
    ''' TransactionType is neither 1 nor 2 pass without checks.
    ''' </summary>
    Private Function ValidData() As Boolean
        If txtLastName.Text.Trim = "" Then
            MsgBox("The Last Name field cannot be space.", MsgBoxStyle.OkOnly, "")
            Return False
        ElseIf txtFirstName.Text.Trim = "" Then
            MsgBox("The First Name field cannot be space.", MsgBoxStyle.OkOnly, "")
            Return False
        ElseIf Mode = DATA_FORM_MODE.APPEND_MODE OrElse _holdRetDetailData Is Nothing Then

            ' Append mode saves only the master name and the grid is disabled, and before a search
            ' there are no lines, so the line checks below never run for either.
            Return True

        End If

        ' Commits a cell still being edited, so its value is in the table before the checks read
        ' it.
        grdMain.EndEdit()

        'Force dirty rows for user entered data - this needs to be done!!!!!!!!!!!!!!
        'Once!!!!!!
        DataTableForceChangedRowsToUpdate(_holdRetDetailData.RetDetailTable)


        ' 1 - Ret Contribution, 2 - Service Purchase 
        Dim rowCount As Integer = 0

        ' rowCount counts live rows only, in table order. After deleting the second of three
        ' lines, the former third line is reported as Row 2.
        For Each R As DataRow In _holdRetDetailData.RetDetailTable.Rows

            If R.RowState = DataRowState.Deleted Then
                Continue For
            End If

            rowCount += 1

            Select Case R.Item("TransactionType").ToString

                ' Ret Contribution lines need report payroll, period end, report year, payroll
                ' gross, all four contribution amounts, pay type and emp type, and the contract
                ' must be blank. Hours are not checked. Blank tests look at the text, so 0.00
                ' counts as filled.
                Case "1"

                    'Ret Contribution 

                    Dim s As String = R.Item("RptPayroll").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Payroll field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("PayPeriodEnd").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Pay Period End field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("RptYear").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Report Year field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("RptContract").ToString
                    If s.Trim <> "" Then
                        MsgBox("Row " & rowCount & ": The Contract field must be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("PayrollGross").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Payroll Gross field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("EmpeRetAmt").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Employee Contribution field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("EmprRetAmt").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Employer Contribution field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("EmpeLtdAmt").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Employee LTD Contribution field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("EmprLtdAmt").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Employer LTD Contribution field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    ' A blank or zero amount, such as the 0.00 that Add Line puts in, counts as not
                    ' entered. Any other amount needs RTW D, C or L.
                    s = R.Item("ACRAmt").ToString
                    If s.Trim <> "" AndAlso CDec(s) <> 0 Then

                        s = R.Item("RTW").ToString
                        If s.Trim <> "D" AndAlso s.Trim <> "C" AndAlso s.Trim <> "L" Then
                            MsgBox("Row " & rowCount & ": When ACR Amount is entered, RTW must be 'D'irect, 'C'ontractor, or 'L'eased.", MsgBoxStyle.OkOnly, "")
                            Return False
                        End If

                    End If

                    s = R.Item("PayType").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Pay Type field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    ' Pay type must convert to 1 through 9, so 01 to 09 pass and 00 or 10 fail.
                    ' Text that is not a number makes CInt throw, and the exception leaves
                    ' ValidData.
                    Select Case CInt(s)

                        Case 1, 2, 3, 4, 4, 5, 6, 7, 8, 9
                            'just keep going!!

                        Case Else
                            MsgBox("Row " & rowCount & ": Valid Pay Types are '01' - '09'", MsgBoxStyle.OkOnly, "")
                            Return False

                    End Select

                    s = R.Item("EmpType").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Employer Type field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    ' Emp type must convert to 9 through 12, which is 09 to 12 as entered.
                    Select Case CInt(s)

                        Case 9, 10, 11, 12
                            'just keep going!!

                        Case Else
                            MsgBox("Row " & rowCount & ": Valid Employee Types are '09' - '12'", MsgBoxStyle.OkOnly, "")
                            Return False

                    End Select





                ' Service Purchase lines need report payroll, period end, report year, contract,
                ' employee contribution, pay type and emp type. Payroll gross, employer
                ' contribution, both LTD amounts, ACR and hours may be blank but otherwise must
                ' convert to zero, so 0.00 passes and 0.01 fails.
                Case "2"

                    'Service Purchase

                    Dim s As String = R.Item("RptPayroll").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Payroll field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("PayPeriodEnd").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Pay Period End field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("RptYear").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Report Year field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("RptContract").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Contract field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("PayrollGross").ToString
                    If s.Trim <> "" Then
                        If CDec(s) <> 0 Then
                            MsgBox("Row " & rowCount & ": The Payroll Gross field must be zero.", MsgBoxStyle.OkOnly, "")
                            Return False
                        End If
                    End If

                    s = R.Item("EmpeRetAmt").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Employee Contribution field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    s = R.Item("EmprRetAmt").ToString
                    If s.Trim <> "" Then
                        If CDec(s) <> 0 Then
                            MsgBox("Row " & rowCount & ": The Employer Contribution field must be zero.", MsgBoxStyle.OkOnly, "")
                            Return False
                        End If
                    End If

                    s = R.Item("EmpeLtdAmt").ToString
                    If s.Trim <> "" Then
                        If CDec(s) <> 0 Then
                            MsgBox("Row " & rowCount & ": The Employee LTD Contribution field must be zero.", MsgBoxStyle.OkOnly, "")
                            Return False
                        End If
                    End If

                    s = R.Item("EmprLtdAmt").ToString
                    If s.Trim <> "" Then
                        If CDec(s) <> 0 Then
                            MsgBox("Row " & rowCount & ": The Employer LTD Contribution field must be zero.", MsgBoxStyle.OkOnly, "")
                            Return False
                        End If
                    End If

                    s = R.Item("ACRAmt").ToString
                    If s.Trim <> "" Then
                        If CDec(s) <> 0 Then
                            MsgBox("Row " & rowCount & ": ACR Amount field must be zero.", MsgBoxStyle.OkOnly, "")
                            Return False
                        End If
                    End If

                    s = R.Item("HoursWorked").ToString
                    If s.Trim <> "" Then
                        If CDec(s) <> 0 Then
                            MsgBox("Row " & rowCount & ": The Hours Worked field must be zero.", MsgBoxStyle.OkOnly, "")
                            Return False
                        End If
                    End If

                    s = R.Item("PayType").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Pay Type field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    ' Pay type 01 is the one value accepted here. Emp type then follows the same
                    ' 09 to 12 rule as Ret Contribution lines.
                    Select Case CInt(s)

                        Case 1
                            'just keep going!!

                        Case Else
                            MsgBox("Row " & rowCount & ": Valid Pay Type is '01'", MsgBoxStyle.OkOnly, "")
                            Return False

                    End Select

                    s = R.Item("EmpType").ToString
                    If s.Trim = "" Then
                        MsgBox("Row " & rowCount & ": The Employer Type field cannot be space.", MsgBoxStyle.OkOnly, "")
                        Return False
                    End If

                    Select Case CInt(s)

                        Case 9, 10, 11, 12
                            'just keep going!!

                        Case Else
                            MsgBox("Row " & rowCount & ": Valid Employer Types are '09' - '12'", MsgBoxStyle.OkOnly, "")
                            Return False

                    End Select

            End Select

        Next

        Return True

    End Function

    ''' <summary>
    ''' Sets the save commands, the grid and the line buttons from Mode. Change enables them all.
    ''' Append enables saving but not the grid or the line buttons. View, or any other mode,
    ''' disables them all. Afterwards, until the first search, Add Line and Delete Line are forced
    ''' off whatever the mode.
    ''' </summary>
    Private Sub EnableDisableFields()

        Select Case Mode

            Case DATA_FORM_MODE.CHANGE_MODE

                mnuSave.Enabled = True
                tsbSave.Enabled = True

                mnuSaveClose.Enabled = True
                tsbSaveClose.Enabled = True

                grdMain.Enabled = True
                tsbDeleteLine.Enabled = True
                tsbAddLine.Enabled = True

            Case DATA_FORM_MODE.APPEND_MODE

                mnuSave.Enabled = True
                tsbSave.Enabled = True

                mnuSaveClose.Enabled = True
                tsbSaveClose.Enabled = True

                grdMain.Enabled = False
                tsbDeleteLine.Enabled = False
                tsbAddLine.Enabled = False

            Case Else

                mnuSave.Enabled = False
                tsbSave.Enabled = False

                mnuSaveClose.Enabled = False
                tsbSaveClose.Enabled = False

                grdMain.Enabled = False
                tsbDeleteLine.Enabled = False
                tsbAddLine.Enabled = False

        End Select

        If Not _SearchPerformed Then

            tsbDeleteLine.Enabled = False
            tsbAddLine.Enabled = False

        End If

    End Sub

#End Region

#Region "Load and Save Form and Grid Settings"

    ''' <summary>
    ''' Restores the saved window settings through LoadFormSettings, passing 1025 and 527 with an
    ''' empty key.
    ''' </summary>
    Private Sub LoadSettings()

        LoadFormSettings(Me, 1025, 527, "")

    End Sub

    ''' <summary>
    ''' Writes the form and grid settings on close. The grid key frmAZASRSGrid must match the one
    ''' FormatMainGrid passes to LoadGridSettings, or the saved layout is not found.
    ''' </summary>
    Private Sub SaveSettings()

        SaveFormSettings(Me, "")
        SaveGridSettings(Me.grdMain, True, True, True, "frmAZASRSGrid")

    End Sub

#End Region

#Region "          These Following Routines Should ALWAYS Be The Same In Every Data Entry Form               "

    ''' <summary>
    ''' The caption is built from Description, the district string and the fixed text HSS/OASIS.
    ''' </summary>
    Private Sub setupFormCaption()

        CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "HSS/OASIS")

    End Sub

    ''' <summary>
    ''' Creates the manager kept in _SSManager and lays out the upper strip as employee label,
    ''' message, progress bar and data-access mode panel, in that order. Clearing the strip first
    ''' removes any other items the manager had put there. The mode panel is labelled Change
    ''' whatever Mode is, and the progress bar starts hidden.
    ''' </summary>
    Private Sub SetUpStatusStrips()

        ' Must run before any mode change that should reach the status strips; until it does,
        ' _SSManager is Nothing.
        _SSManager = New TELTANORStatusStripManager(Me)

        'Create all the buttons for the status strips

        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.ShowAllPanels, DATA_FORM_MODE.CHANGE_MODE)

        Try

            '#################################################################################
            '#################################################################################
            '###### You can add buttons to the status strips here                        ######
            '###### These buttons will be added to the end of the buttons provided by    ######
            '###### SetUpStatusStrips()                                                  ######
            Dim tsbEmpName As ToolStripItem
            Dim MessagePanel As ToolStripItem
            Dim ProgressbarPanel As ToolStripItem
            Dim dataAccessModePanel As ToolStripItem

            MessagePanel = _SSManager.MessagePanel
            ProgressbarPanel = _SSManager.ProgressbarPanel
            dataAccessModePanel = _SSManager.DataAccessModePanel

            ' Adding text to a StatusStrip creates a ToolStripStatusLabel, which the DirectCasts
            ' rely on. The label survives the Clear below because it is added back.
            ' DisplayEmployeeName finds it by its Name, EmployeePanel.
            tsbEmpName = _SSManager.UpperStatusStrip.Items.Add("")
            DirectCast(tsbEmpName, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            DirectCast(tsbEmpName, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            tsbEmpName.DisplayStyle = ToolStripItemDisplayStyle.Text
            tsbEmpName.Name = "EmployeePanel"
            tsbEmpName.AutoSize = True
            tsbEmpName.Font = New Font("Tahoma", 8.25F, FontStyle.Bold)
            tsbEmpName.Text = "Employee Name"

            _SSManager.UpperStatusStrip.Items.Clear()

            _SSManager.UpperStatusStrip.Items.Add(tsbEmpName)
            _SSManager.UpperStatusStrip.Items.Add(MessagePanel)
            _SSManager.UpperStatusStrip.Items.Add(ProgressbarPanel)
            _SSManager.UpperStatusStrip.Items.Add(dataAccessModePanel)

        Catch ex As Exception
        End Try
        '###### You can add buttons to the status strips here                        ######
        '###### These buttons will be added to the end of the buttons provided by    ######
        '###### SetUpStatusStrips()                                                  ######
        '#################################################################################
        '#################################################################################

        'Make sure the style of status strip you want is provided!!!!!!!!!!!!
        _SSManager.DataAccessModePanel.Text = "Change"

        'Not allowed to over write the message being displayed!!!

        _tspProgress = _SSManager.ProgressbarPanel

        ' A marquee bar animates without using Value. The 0 to 100 range and the step matter only
        ' if Style is changed to Blocks or Continuous.
        With _tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With

        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(181, 207, 248)

        ' The status text is the displayed name, five spaces, then the two parts GetSSN_ExtRef
        ' puts into arrSSN, each trimmed and joined by one space. Dim arrSSN(1) gives two
        ' elements, indexes 0 and 1, preset to empty so an unfilled part adds nothing but its
        ' separator.
        Dim sbEmployeeName As New System.Text.StringBuilder
        Dim arrSSN(1) As String

        sbEmployeeName.Append(Employee.getDisplayedName(_CurrentEmployee))
        sbEmployeeName.Append(Space(5))

        arrSSN(0) = ""
        arrSSN(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, arrSSN)
        sbEmployeeName.Append(Trim(arrSSN(0)))
        sbEmployeeName.Append(Space(1))
        sbEmployeeName.Append(Trim(arrSSN(1)))

        DisplayEmployeeName(sbEmployeeName.ToString)

    End Sub

    ''' <summary>
    ''' Looks the label up by name each time. If SetUpStatusStrips failed before adding it, the
    ''' lookup returns Nothing and the empty Catch leaves the strip unchanged.
    ''' </summary>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try

            _SSManager.UpperStatusStrip.Items.Item("EmployeePanel").Text = EmpName

        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Builds the seventeen bound columns by hand with AutoGenerateColumns off, so table columns
    ''' without a grid column are not shown. Each column is named by index right after Columns.Add.
    ''' This works because the columns are added in the order 0 to 16, which the index constants and
    ''' the handler cases assume. The saved user layout is applied last by LoadGridSettings, once
    ''' every column exists.
    ''' </summary>
    Private Sub FormatMainGrid()

        Dim _holdGrid As TELTANORGridNET = grdMain

        With _holdGrid

            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = True
            .GridFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            ' Transaction types come from a two-row lookup. Its string values 1 and 2 match what
            ' Add Line stores and what ValidData switches on, and the combo shows the
            ' descriptions.
            Dim table As New DataTable("dtTransactionType")
            Dim column As DataColumn

            column = New DataColumn()
            column.ColumnName = "value"
            column.DataType = System.Type.GetType("System.String")
            table.Columns.Add(column)

            column = New DataColumn()
            column.ColumnName = "description"
            column.DataType = System.Type.GetType("System.String")
            table.Columns.Add(column)

            Dim newRow As DataRow

            newRow = table.NewRow()
            newRow("value") = "1"
            newRow("description") = "Ret Contribution"
            table.Rows.Add(newRow)

            newRow = table.NewRow()
            newRow("value") = "2"
            newRow("description") = "Service Purchase"
            table.Rows.Add(newRow)

            table.AcceptChanges()

            Dim TransactionTypeColumn As DataGridViewComboBoxColumn
            TransactionTypeColumn = New DataGridViewComboBoxColumn()
            TransactionTypeColumn.DataSource = table
            TransactionTypeColumn.ValueMember = "value"
            TransactionTypeColumn.DisplayMember = "description"


            .Columns.Add(TransactionTypeColumn)
            .Columns(0).Name = "TransactionType"
            .Columns(0).HeaderText = "Transaction Type"
            .Columns("TransactionType").Width = 55
            .Columns("TransactionType").ReadOnly = False
            .Columns("TransactionType").Visible = True
            .Columns("TransactionType").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("TransactionType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("TransactionType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("TransactionType").DataPropertyName = "TransactionType"

            .Columns.Add(_PayPeriodEndCol)
            .Columns(1).Name = "PayPeriodEnd"
            .Columns(1).HeaderText = "Pay Period End"
            .Columns("PayPeriodEnd").Width = 150
            .Columns("PayPeriodEnd").ReadOnly = False
            .Columns("PayPeriodEnd").Visible = True
            .Columns("PayPeriodEnd").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("PayPeriodEnd").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("PayPeriodEnd").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PayPeriodEnd").DataPropertyName = "PayPeriodEnd"

            .Columns.Add(_RptPayrollCol)
            .Columns(2).Name = "RptPayroll"
            .Columns(2).HeaderText = "Report Payroll"
            .Columns("RptPayroll").Width = 55
            .Columns("RptPayroll").ReadOnly = False
            .Columns("RptPayroll").Visible = True
            .Columns("RptPayroll").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RptPayroll").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("RptPayroll").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RptPayroll").DataPropertyName = "RptPayroll"

            .Columns.Add(_RptYearCol)
            .Columns(3).Name = "RptYear"
            .Columns(3).HeaderText = "Report Year"
            .Columns("RptYear").Width = 55
            .Columns("RptYear").ReadOnly = False
            .Columns("RptYear").Visible = True
            .Columns("RptYear").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RptYear").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("RptYear").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RptYear").DataPropertyName = "RptYear"

            ' Warrant, contract and RTW are plain text columns, so EditingControlShowing sets no
            ' limits on them.
            .Columns.Add("WrNo", "WrNo")
            .Columns("WrNo").HeaderText = "Warrant"
            .Columns("WrNo").Width = 150
            .Columns("WrNo").ReadOnly = False
            .Columns("WrNo").Visible = True
            .Columns("WrNo").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("WrNo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("WrNo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("WrNo").DataPropertyName = "WrNo"

            .Columns.Add("RptContract", "RptContract")
            .Columns("RptContract").HeaderText = "Contract"
            .Columns("RptContract").Width = 150
            .Columns("RptContract").ReadOnly = False
            .Columns("RptContract").Visible = True
            .Columns("RptContract").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RptContract").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RptContract").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RptContract").DataPropertyName = "RptContract"

            .Columns.Add(_PayrollGrossCol)
            .Columns(6).Name = "PayrollGross"
            .Columns(6).HeaderText = "Payroll Gross"
            .Columns("PayrollGross").Width = 100
            .Columns("PayrollGross").ReadOnly = False
            .Columns("PayrollGross").Visible = True
            .Columns("PayrollGross").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("PayrollGross").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("PayrollGross").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PayrollGross").DataPropertyName = "PayrollGross"

            .Columns.Add(_EmployeeContributionCol)
            .Columns(7).Name = "EmpeRetAmt"
            .Columns(7).HeaderText = "Employee Contribution"
            .Columns("EmpeRetAmt").Width = 100
            .Columns("EmpeRetAmt").ReadOnly = False
            .Columns("EmpeRetAmt").Visible = True
            .Columns("EmpeRetAmt").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmpeRetAmt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmpeRetAmt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmpeRetAmt").DataPropertyName = "EmpeRetAmt"

            .Columns.Add(_EmployerContributionCol)
            .Columns(8).Name = "EmprRetAmt"
            .Columns(8).HeaderText = "Employer Contribution"
            .Columns("EmprRetAmt").Width = 100
            .Columns("EmprRetAmt").ReadOnly = False
            .Columns("EmprRetAmt").Visible = True
            .Columns("EmprRetAmt").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmprRetAmt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmprRetAmt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmprRetAmt").DataPropertyName = "EmprRetAmt"

            .Columns.Add(_EmployeeLTDContributionCol)
            .Columns(9).Name = "EmpeLtdAmt"
            .Columns(9).HeaderText = "Employee LTD Contribution"
            .Columns("EmpeLtdAmt").Width = 100
            .Columns("EmpeLtdAmt").ReadOnly = False
            .Columns("EmpeLtdAmt").Visible = True
            .Columns("EmpeLtdAmt").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmpeLtdAmt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmpeLtdAmt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmpeLtdAmt").DataPropertyName = "EmpeLtdAmt"

            .Columns.Add(_EmployerLTDContributionCol)
            .Columns(10).Name = "EmprLtdAmt"
            .Columns(10).HeaderText = "Employer LTD Contribution"
            .Columns("EmprLtdAmt").Width = 100
            .Columns("EmprLtdAmt").ReadOnly = False
            .Columns("EmprLtdAmt").Visible = True
            .Columns("EmprLtdAmt").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmprLtdAmt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmprLtdAmt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmprLtdAmt").DataPropertyName = "EmprLtdAmt"

            .Columns.Add(_ACRCol)
            .Columns(11).Name = "ACRAmt"
            .Columns(11).HeaderText = "ACR"
            .Columns("ACRAmt").Width = 100
            .Columns("ACRAmt").ReadOnly = False
            .Columns("ACRAmt").Visible = True
            .Columns("ACRAmt").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("ACRAmt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("ACRAmt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("ACRAmt").DataPropertyName = "ACRAmt"

            .Columns.Add("RTW", "RTW")
            .Columns("RTW").HeaderText = "Return to Work"
            .Columns("RTW").Width = 150
            .Columns("RTW").ReadOnly = False
            .Columns("RTW").Visible = True
            .Columns("RTW").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RTW").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RTW").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RTW").DataPropertyName = "RTW"

            .Columns.Add(_HoursWorkedCol)
            .Columns(13).Name = "HoursWorked"
            .Columns(13).HeaderText = "Hours Worked"
            .Columns("HoursWorked").Width = 60
            .Columns("HoursWorked").ReadOnly = False
            .Columns("HoursWorked").Visible = True
            .Columns("HoursWorked").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("HoursWorked").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("HoursWorked").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("HoursWorked").DataPropertyName = "HoursWorked"

            .Columns.Add(_PayTypeCol)
            .Columns(14).Name = "PayType"
            .Columns(14).HeaderText = "Pay Type"
            .Columns("PayType").Width = 150
            .Columns("PayType").ReadOnly = False
            .Columns("PayType").Visible = True
            .Columns("PayType").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("PayType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PayType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PayType").DataPropertyName = "PayType"

            .Columns.Add(_EmployeeTypeCol)
            .Columns(15).Name = "EmpType"
            .Columns(15).HeaderText = "Emp Type"
            .Columns("EmpType").Width = 150
            .Columns("EmpType").ReadOnly = False
            .Columns("EmpType").Visible = True
            .Columns("EmpType").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmpType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmpType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmpType").DataPropertyName = "EmpType"


            ' SeqNo is read-only and hidden. Delete Line reads it through CSeqNo to find the table
            ' row to remove.
            .Columns.Add("SeqNo", "SeqNo")
            .Columns("SeqNo").HeaderText = "Seq No"
            .Columns("SeqNo").Width = 35
            .Columns("SeqNo").ReadOnly = True
            .Columns("SeqNo").Visible = False
            .Columns("SeqNo").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("SeqNo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("SeqNo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("SeqNo").DataPropertyName = "SeqNo"

            LoadGridSettings(grdMain, True, True, False, "frmAZASRSGrid")


        End With

    End Sub

    ''' <summary>
    ''' Fills _ExRtCol and _OACol with a blank entry and Y and N choices. The blank first row lets
    ''' an empty stored value match an item.
    ''' </summary>
    Private Sub LoadDropdowns()

        Dim dtExRtComboBox As New DataTable
        With dtExRtComboBox
            .Clear()
            .Columns.Add("Key", System.Type.GetType("System.String"))
            .Columns.Add("Description", System.Type.GetType("System.String"))
            Dim dr As DataRow = .NewRow()
            dr("Key") = ""
            dr("Description") = ""
            .Rows.Add(dr)
            dr = .NewRow()
            dr("Key") = "Y"
            dr("Description") = "Y - Yes"
            .Rows.Add(dr)
            dr = .NewRow()
            dr("Key") = "N"
            dr("Description") = "N - No"
            .Rows.Add(dr)
        End With

        With _ExRtCol
            .DataSource = dtExRtComboBox
            .ValueMember = "Key"
            .DisplayMember = "Description"
            .DropDownWidth = 100
        End With

        Dim dtOACOmboBox As New DataTable
        With dtOACOmboBox
            .Clear()
            .Columns.Add("Key", System.Type.GetType("System.String"))
            .Columns.Add("Description", System.Type.GetType("System.String"))
            Dim dr As DataRow = .NewRow()
            dr("Key") = ""
            dr("Description") = ""
            .Rows.Add(dr)
            dr = .NewRow()
            dr("Key") = "Y"
            dr("Description") = "Y - Yes"
            .Rows.Add(dr)
            dr = .NewRow()
            dr("Key") = "N"
            dr("Description") = "N - No"
            .Rows.Add(dr)
        End With

        With _OACol
            .DataSource = dtOACOmboBox
            .ValueMember = "Key"
            .DisplayMember = "Description"
            .DropDownWidth = 100
        End With

    End Sub

    ''' <summary>
    ''' Gives each menu item and toolbar button its tooltip and icon, the menu and toolbar versions
    ''' sharing one icon name. The search pair is set up through SetupMenuAndButton.
    ''' </summary>
    Private Sub SetupIcons()

        mnuSave.ToolTipText = "Save"
        mnuSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        mnuSaveClose.ToolTipText = "Save and Close"
        mnuSaveClose.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap
        tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        tsbSaveClose.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap

        mnuClose.ToolTipText = "Close [F12]"
        mnuClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        mnuPrint.ToolTipText = "Print this Form [F11]"
        mnuPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        mnuGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

        SetupMenuAndButton(tsmSearch, tsbSearch, "icoBINOCULR24", Nothing)

        tsbAddLine.ToolTipText = "Add Line"
        tsbAddLine.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap
        tsbDeleteLine.ToolTipText = "Delete Line"
        tsbDeleteLine.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

    End Sub

End Class
