' Edits one employee's retirement master record (the name fields) and that employee's list of
' detail rows, for the district and SSN taken from the Employee.EMP_DATA passed to the
' constructor. On Load the form sets up icons, dropdowns, status strips and grid columns, then
' GetData reads the system, master and detail records through UtahServerCalls, fills the text
' boxes and binds the detail DataTable to grdMain. The Mode property and EnableDisableFields
' decide what can be edited, and _InitialLoad stops dirty tracking while code fills controls.
' Saving runs ValidData, sends the master and then the detail data back through UtahServerCalls,
' and then either rereads everything or only clears _IsDirty before closing. FormClosing asks the
' user what to do when _IsDirty is still set.
Imports System.Data
Imports System.Windows.Forms.DataGridView
Imports QSSSystem.QSSNetBase
Friend Class frmUTOP01
    ''' <summary>
    ''' Current form mode, read and written through the Mode property. Its setter also refreshes the
    ''' status strips and, outside a load, the enabled state of the controls.
    ''' </summary>
    Private _Mode As QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE
    ''' <summary>
    ''' Set by name edits, grid edits and row add or delete. Cleared at the end of GetData and by a
    ''' SaveData call that closes. FormClosing uses it to decide whether to ask about saving.
    ''' </summary>
    Private _IsDirty As Boolean = False
    Private _LN As LinkNode
    ''' <summary>
    ''' Created in SetUpStatusStrips during Load and Nothing before that, which is why the Mode
    ''' setter guards its call on it.
    ''' </summary>
    Private _SSManager As QSSSystem.QSSNetBase.QSSStatusStripManager
    ''' <summary>
    ''' True while code fills controls: GetData from Load or after a save, and while a line is
    ''' added. The name change handlers, CellValidating and the Mode setter check it, so changes
    ''' made by code neither mark the form dirty nor rerun EnableDisableFields halfway through a
    ''' load.
    ''' </summary>
    Private _InitialLoad As Boolean = False
    Private _tspProgress As System.Windows.Forms.ToolStripProgressBar
    ''' <summary>
    ''' Caption text used by Description when _LN is Nothing.
    ''' </summary>
    Private _DEFAULTDESC As String = "Update Utah Retirement Master Record"
    ''' <summary>
    ''' Supplies the district and SSN for every read in GetData and the name shown on the upper
    ''' status strip.
    ''' </summary>
    Private _CurrentEmployee As Employee.EMP_DATA
    ''' <summary>
    ''' Used only in SetUpStatusStrips, to get the two extra text parts shown after the employee
    ''' name.
    ''' </summary>
    Private _SSNClass As SSNClass = New SSNClass
    ''' <summary>
    ''' The three server data objects are recreated on every GetData. SaveData sends these same
    ''' instances back, so edits must end up inside them; the grid edits the detail table through
    ''' data binding.
    ''' </summary>
    Private _holdRetMasterData As UtahServerCalls.RetMasterData
    Private _holdRetDetailData As UtahServerCalls.RetDetailData
    Private _holdRetSystemData As UtahServerCalls.RetSystemData
    ''' <summary>
    ''' Money text box columns for every editable text field, including the two-digit code columns.
    ''' EditingControlShowing sets per-column limits on their editing control each time a cell
    ''' enters edit mode.
    ''' </summary>
    Private _RptMonthCol As New QSSSystem.GUI.Controls.QSSMoneyTextBoxColumn2
    Private _RptYearCol As New QSSSystem.GUI.Controls.QSSMoneyTextBoxColumn2
    Private _RSCol As New QSSSystem.GUI.Controls.QSSMoneyTextBoxColumn2
    Private _ACCol As New QSSSystem.GUI.Controls.QSSMoneyTextBoxColumn2
    Private _CCCol As New QSSSystem.GUI.Controls.QSSMoneyTextBoxColumn2
    Private _PaylineRetGrossCol As New QSSSystem.GUI.Controls.QSSMoneyTextBoxColumn2
    Private _EmployeeContributionCol As New QSSSystem.GUI.Controls.QSSMoneyTextBoxColumn2
    Private _EmployerPaidContributionCol As New QSSSystem.GUI.Controls.QSSMoneyTextBoxColumn2
    Private _HourlyRateCol As New QSSSystem.GUI.Controls.QSSMoneyTextBoxColumn2
    Private _HoursWorkedCol As New QSSSystem.GUI.Controls.QSSMoneyTextBoxColumn2
    Private _PayrollGrossCol As New QSSSystem.GUI.Controls.QSSMoneyTextBoxColumn2
    Private _PayrollTaxableGrossCol As New QSSSystem.GUI.Controls.QSSMoneyTextBoxColumn2
    ''' <summary>
    ''' Combo columns for ExRt and OA. LoadDropdowns sets their lists before FormatMainGrid adds
    ''' them to the grid.
    ''' </summary>
    Private _ExRtCol As New DataGridViewComboBoxColumn
    Private _OACol As New DataGridViewComboBoxColumn
    ''' <summary>
    ''' Column indexes in grdMain. They equal the order in which FormatMainGrid adds the columns (0
    ''' through 15). The editing, validating, dirty and delete handlers compare against them, so
    ''' adding, removing or reordering a column in FormatMainGrid means renumbering these.
    ''' </summary>
    Private Const CRptMonth As Integer = 0
    Private Const CRptYear As Integer = 1
    Private Const CRS As Integer = 2
    ''' <summary>
    ''' CDiff is the read-only "Different" column. It has no editing setup and is the only index
    ''' missing from the grdMain_Dirty case list.
    ''' </summary>
    Private Const CDiff As Integer = 3
    Private Const CAC As Integer = 4
    Private Const CCC As Integer = 5
    Private Const CPaylineRetGross As Integer = 6
    Private Const CEmployeeContribution As Integer = 7
    Private Const CEmployerPaidContribution As Integer = 8
    Private Const CHourlyRate As Integer = 9
    Private Const CHoursWorked As Integer = 10
    Private Const CPayrollGross As Integer = 11
    Private Const CPayrollTaxableGross As Integer = 12
    Private Const CExRt As Integer = 13
    Private Const COA As Integer = 14
    Private Const CSeqNo As Integer = 15
    ''' <summary>
    ''' Returns the caption text: the trimmed Description of _LN when one was passed to the
    ''' constructor, otherwise _DEFAULTDESC.
    ''' </summary>
    Private Function Description() As String
        If _LN Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_LN.Description)
        End If
    End Function
    Public Property Mode() As QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE
        Get
            Return _Mode
        End Get
        Set(ByVal value As QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE)
            ' The value is stored before anything else, so Me.Mode in the status strip call below
            ' already returns the new mode.
            _Mode = value
            ' When the mode is set from the constructor, SetUpStatusStrips has not run yet and
            ' _SSManager is Nothing. The empty Catch lets the mode still be stored, and Load later
            ' builds the strips with the stored mode.
            Try
                _SSManager.SetUpStatusStrips(True, True, True, False, True, True, True, True, True, QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSStatusStripMode.smCHANGE, Me.Mode)
            Catch ex As Exception
            End Try
            ' During GetData the mode can switch between CHANGE_MODE and ADD_MODE while
            ' _InitialLoad is True. GetData calls EnableDisableFields itself at the end, so the
            ' call is skipped here during a load.
            If Not _InitialLoad Then
                EnableDisableFields()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Mode is assigned after InitializeComponent, so the controls that EnableDisableFields touches
    ''' already exist. _LN and _CurrentEmployee are only stored here and are used from Load onward.
    ''' </summary>
    Public Sub New(ByVal mode As QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE, ByVal pLN As LinkNode, ByVal pCurrEmp As Employee.EMP_DATA)
        InitializeComponent()
        Me.Mode = mode
        _LN = pLN
        _CurrentEmployee = pCurrEmp
    End Sub

    ''' <summary>
    ''' Any key press or mouse click on the form clears the status message left by an earlier load
    ''' or save.
    ''' </summary>
    Private Sub frmPayTrans_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        modGlobal.SetFormDisplayStatus(Me, "")
    End Sub

    Private Sub frmPayTrans_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick
        modGlobal.SetFormDisplayStatus(Me, "")
    End Sub

    ''' <summary>
    ''' Order matters. SetUpStatusStrips creates _SSManager, which later Mode changes in GetData
    ''' use. FormatMainGrid must add the bound columns before GetData sets the DataSource, because
    ''' AutoGenerateColumns is off and only columns with a DataPropertyName show data.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetupIcons()
        LoadDropdowns()
        LoadSettings()
        SetUpStatusStrips()
        setupFormCaption()
        ' Output folder for grdMain.OutputGrid: the user data path followed by "\temp\".
        grdMain.FileSaveLocation = QSSSystem.QSSNetBase.QSSGlobal.QSSPathDataQCCUser + "\temp\"
        FormatMainGrid()
        ' Wrapping GetData in _InitialLoad keeps the text assignments from firing the dirty
        ' handlers.
        _InitialLoad = True
        GetData()
        _InitialLoad = False
    End Sub

    Private Sub frmPayTrans_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' *****************************************************************************
        '  This is to determine whether the Unsaved changes exist on any of the tabs.
        '  If the answer is YES then ask the user whether or not to save the data
        '       The user will have three choices, Yes(Save), No(Don't Save), Cancel(go back)
        ' ****************************************************************************
        If _IsDirty Then
            Select Case MessageBox.Show("You have unsaved changes. " _
            + "Do you want to save them before closing?", "Save Dialog", _
            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, _
            MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
            0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
                Case Windows.Forms.DialogResult.Yes
                    ' SaveData(True) clears _IsDirty on success without rereading the data. On
                    ' failure it has already shown a message, and the close is cancelled so the
                    ' user can correct the data.
                    If Not SaveData(True) Then
                        e.Cancel = True
                        Exit Sub
                    End If
                ' Choosing No falls through and the form closes without saving.
                Case Windows.Forms.DialogResult.No
            End Select
        End If
        ' Reached on every path that lets the form close, including No and a successful Yes, so
        ' the window and grid layout are stored once per close.
        SaveSettings()
    End Sub
    ''' <summary>
    ''' The three name boxes are the only tracked text boxes. txtSSN, txtDistCode, txtRetSys and
    ''' txtFund are only filled by GetData.
    ''' </summary>
    Private Sub txtLastName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged
        If Not _InitialLoad Then _IsDirty = True
    End Sub
    Private Sub txtFirstName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.TextChanged
        If Not _InitialLoad Then _IsDirty = True
    End Sub
    Private Sub txtMiddleInit_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiddleInit.TextChanged
        If Not _InitialLoad Then _IsDirty = True
    End Sub
    ''' <summary>
    ''' Adds a detail row filled with default values to the bound table. _InitialLoad is raised so
    ''' grid events fired by the insert skip validation and dirty marking, and _IsDirty is then set
    ''' directly.
    ''' </summary>
    Private Sub tsbAddLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAddLine.Click
        Try
            _InitialLoad = True
            Dim lnew As DataRow
            Try
                lnew = _holdRetDetailData.RetDetailTable.NewRow
                ' Code fields start empty, so ValidData rejects the row until the user fills
                ' RptMonth, RptYear, RS, AC and CC. Amount fields start at 0, which passes
                ' ValidData.
                lnew("RptMonth") = ""
                lnew("RptYear") = ""
                lnew("RS") = ""
                lnew("Different") = ""   ' Temporary showed '
                lnew("AC") = ""
                lnew("CC") = ""
                lnew("PaylineRetGross") = 0    ' Temporary showed '
                lnew("EmployeeContribution") = 0
                lnew("EmployerPaidContribution") = 0
                lnew("HourlyRate") = 0
                lnew("PayrollGross") = 0
                lnew("PayrollTaxableGross") = 0
                ' HoursWorked starts as the three-character text "000", the same width
                ' CellValidating pads this column to.
                lnew("HoursWorked") = "000"
                ' ExRt and OA default to "N", one of the keys in the dropdown tables built by
                ' LoadDropdowns.
                lnew("ExRt") = "N"
                lnew("OA") = "N"
                ' SeqNo comes from the detail data object. The delete handler finds rows by SeqNo
                ' and deletes every row that matches, so each row needs a SeqNo different from the
                ' others.
                lnew("SeqNo") = _holdRetDetailData.GetNextSeqNum
                ' Dummy variable to satisfy the database.
                lnew("WrNo") = "00000000"   ' Temporary showed '
                lnew("PayCode") = "00"      ' Temporary showed '
                lnew("TSAmt") = 0           ' Temporary showed '
                lnew("VdNo") = "0000"       ' Temporary showed '
                '*****************************
                _holdRetDetailData.RetDetailTable.Rows.Add(lnew)
                _IsDirty = True
                ' Moves to the last grid row, where the new row is expected to appear.
                grdMain.GoToRow(grdMain.RowCount - 1)
                EnableDisableFields()
            Catch ex As Exception
            End Try
            ' Placed after the inner Try, so _InitialLoad is reset even when building or adding
            ' the row throws.
            _InitialLoad = False
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Deletes by SeqNo rather than by grid index, because the grid shows the table's DefaultView
    ''' sorted on SeqNo while the table's Rows keep their own order.
    ''' </summary>
    Private Sub tsbDeleteLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbDeleteLine.Click
        Dim strSelectedSeqNum As String
        Dim ex As Exception
        Try
            ' Nothing to delete when the grid is empty.
            If grdMain.RowCount < 1 Then Exit Sub
            If MsgBox("Are you sure you want to delete the selected row from the grid?", _
                    MsgBoxStyle.OkCancel, Nothing) = MsgBoxResult.Ok Then
                ' Get SeqNo of the selected (current) row
                strSelectedSeqNum = ""
                Try
                    ' If reading the current row's SeqNo fails, strSelectedSeqNum stays empty and
                    ' only rows whose SeqNo text is empty would match.
                    strSelectedSeqNum = grdMain.GetCellValue(CSeqNo, grdMain.GetCurrentRow).ToString
                Catch ex
                End Try
                For Each drv As DataRow In _holdRetDetailData.RetDetailTable.Rows
                    Try
                        ' Rows already marked Deleted are skipped, because reading the Current
                        ' version of a deleted DataRow throws.
                        If drv.RowState <> DataRowState.Deleted Then
                            If drv("SeqNo", DataRowVersion.Current).ToString = strSelectedSeqNum Then
                                ' Delete marks rows that were loaded from the table as Deleted
                                ' rather than removing them, which is why this loop and ValidData
                                ' both skip that row state.
                                drv.Delete()
                            End If
                        End If
                    Catch ex
                    End Try
                Next
                '********************************
                _IsDirty = True
                ' Refreshes the button states; in CHANGE_MODE they stay enabled.
                EnableDisableFields()
            End If
        Catch ex
        End Try
    End Sub
    ''' <summary>
    ''' Sets limits on the editing control when a money-column cell enters edit mode. The ExRt and
    ''' OA combo columns and the read-only Different and SeqNo columns have no case here.
    ''' </summary>
    Private Sub grdMain_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles grdMain.EditingControlShowing
        Try
            ' GetCurrentColumn gives the column being edited, and that index is compared with the
            ' column constants.
            Select Case grdMain.GetCurrentColumn()
                ' Two-digit code columns: whole numbers from 0 to 99, at most 2 characters, no
                ' sign.
                Case CRptMonth, CRptYear, CRS, CAC, CCC
                    Dim m As QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl = TryCast(e.Control, QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl)
                    With m
                        .DisplayZeroWhenEmpty = False
                        .DisplayDollarSign = False
                        .DisplayCommas = False
                        .MoneyPrecision = 0
                        .MaxAmount = 99.0#
                        .MaxLength = 2
                        .AllowNegativeNumbers = False
                    End With
                ' Amounts up to 99999.99. MaxLength 9 leaves room for a sign: "-99999.99" is 9
                ' characters.
                Case CPaylineRetGross, CPayrollGross, CPayrollTaxableGross
                    Dim m As QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl = TryCast(e.Control, QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl)
                    With m
                        .DisplayZeroWhenEmpty = False
                        .DisplayDollarSign = False
                        .DisplayCommas = False
                        .MoneyPrecision = 2
                        .MaxAmount = 99999.99
                        .MaxLength = 9
                        .AllowNegativeNumbers = True
                    End With
                ' Contributions up to 9999.99; "-9999.99" is exactly 8 characters.
                Case CEmployeeContribution, CEmployerPaidContribution
                    Dim m As QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl = TryCast(e.Control, QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl)
                    With m
                        .DisplayZeroWhenEmpty = False
                        .DisplayDollarSign = False
                        .DisplayCommas = False
                        .MoneyPrecision = 2
                        .MaxAmount = 9999.99
                        .MaxLength = 8
                        .AllowNegativeNumbers = True
                    End With
                ' Rate up to 99.99 with no sign; "99.99" fills all 5 characters.
                Case CHourlyRate
                    Dim m As QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl = TryCast(e.Control, QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl)
                    With m
                        .DisplayZeroWhenEmpty = False
                        .DisplayDollarSign = False
                        .DisplayCommas = False
                        .MoneyPrecision = 2
                        .MaxAmount = 99.99
                        .MaxLength = 5
                        .AllowNegativeNumbers = False
                    End With
                ' Whole hours from 0 to 999 in three characters, matching the "000" default set by
                ' tsbAddLine_Click.
                Case CHoursWorked
                    Dim m As QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl = TryCast(e.Control, QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl)
                    With m
                        .DisplayZeroWhenEmpty = False
                        .DisplayDollarSign = False
                        .DisplayCommas = False
                        .MoneyPrecision = 0
                        .MaxAmount = 999.0#
                        .MaxLength = 3
                        .AllowNegativeNumbers = False
                    End With
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Writes the editing control's formatted text back into the cell, so stored values carry the
    ''' padding and precision set in EditingControlShowing. Skipped during loads and line inserts.
    ''' </summary>
    Private Sub grdMain_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles grdMain.CellValidating
        If _InitialLoad Then Exit Sub
        Try
            ' EndEdit commits the pending edit first. The editing control is then read through the
            ' sender grid.
            Me.grdMain.EndEdit()
            Select Case e.ColumnIndex
                Case CRptMonth, CRptYear, CRS, CAC, CCC
                    Dim m As QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl = CType(CType(sender, QSSSystem.GUI.Controls.QSSGridNET).EditingControl, QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl)
                    ' Nonblank codes are padded on the left with zeros, so "7" becomes "07". Blank
                    ' input is left alone so ValidData can report it.
                    If m.FormattedValue.Trim <> "" Then grdMain.SetCellValue(e.ColumnIndex, e.RowIndex, m.FormattedValue.PadLeft(2, "0"c))
                Case CPaylineRetGross, CEmployeeContribution, CEmployerPaidContribution, CHourlyRate, CPayrollGross, CPayrollTaxableGross
                    Dim m As QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl = CType(CType(sender, QSSSystem.GUI.Controls.QSSGridNET).EditingControl, QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl)
                    ' Amount columns are copied as formatted, with no padding.
                    grdMain.SetCellValue(e.ColumnIndex, e.RowIndex, m.FormattedValue)
                Case CHoursWorked
                    Dim m As QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl = CType(CType(sender, QSSSystem.GUI.Controls.QSSGridNET).EditingControl, QSSSystem.GUI.Controls.QSSMoneyTextBoxEditingControl)
                    ' Hours are padded to three digits, so "8" becomes "008".
                    If m.FormattedValue.Trim <> "" Then grdMain.SetCellValue(e.ColumnIndex, e.RowIndex, m.FormattedValue.PadLeft(3, "0"c))
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Every listed column index marks the form dirty; only CDiff is left out.
    ''' </summary>
    Private Sub grdMain_Dirty(ByVal Reason As String) Handles grdMain.Dirty
        Try
            ' The case list compares the current column's index with the column constants.
            Select Case grdMain.GetCurrentColumn
                Case CRptMonth
                    _IsDirty = True
                Case CRptYear
                    _IsDirty = True
                Case CRS
                    _IsDirty = True
                Case CAC
                    _IsDirty = True
                Case CCC
                    _IsDirty = True
                Case CPaylineRetGross
                    _IsDirty = True
                Case CEmployeeContribution
                    _IsDirty = True
                Case CEmployerPaidContribution
                    _IsDirty = True
                Case CHourlyRate
                    _IsDirty = True
                Case CHoursWorked
                    _IsDirty = True
                Case CPayrollGross
                    _IsDirty = True
                Case CPayrollTaxableGross
                    _IsDirty = True
                Case CExRt
                    _IsDirty = True
                Case COA
                    _IsDirty = True
                Case CSeqNo
                    _IsDirty = True
            End Select
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The wait cursor doubles as a busy flag, so a second click while a save is running returns at
    ''' once. The Finally restores the cursor whether SaveData succeeds, fails or throws.
    ''' </summary>
    Private Sub tsbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click, tsbSave.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            SaveData(False)
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub tsbSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSaveClose.Click, mnuSaveClose.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Closes only when SaveData returns True. SaveData(True) has already cleared _IsDirty,
            ' so FormClosing will not ask again.
            If SaveData(True) Then Me.Close()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub tsbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbClose.Click, mnuClose.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Closing goes through FormClosing, which asks about unsaved changes and can cancel
            ' the close.
            Me.Close()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub mnuGridOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' grdMain writes its output using the FileSaveLocation set in Form1_Load.
            grdMain.OutputGrid()
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default   'unlock the mouse icon
        End Try
    End Sub
    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click, tsbPrintForm.Click
        If Me.Cursor = Cursors.WaitCursor Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            QSSSystem.QSSNetBase.QSSFormPrinter.PrintForm(Me, True, True)
        Catch ex As Exception
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Rereads everything for _CurrentEmployee and rebinds the grid. Both callers wrap it in
    ''' _InitialLoad, so the field assignments below are not treated as user edits.
    ''' </summary>
    Private Sub GetData()
        'Cleanup
        _holdRetSystemData = Nothing
        ' All three objects are dropped before any read, so a failed read below leaves its object
        ' holding only the keys set here.
        _holdRetMasterData = Nothing
        _holdRetDetailData = Nothing

        'Read Ret-MasterSystem
        _holdRetSystemData = New UtahServerCalls.RetSystemData
        With _holdRetSystemData
            .District = _CurrentEmployee.District
            .SSN = _CurrentEmployee.SSN
        End With
        ' The system record is read first because its RetSystem, shown in txtRetSys, is passed
        ' below as CurrentRetSys when the detail rows are read.
        If UtahServerCalls.GetRetSystemRecord(_holdRetSystemData) Then
            With _holdRetSystemData
                txtDistCode.Text = .District
                txtRetSys.Text = .RetSystem
                txtFund.Text = .Fund
                ' Shows whatever message the system read returned.
                modGlobal.SetFormDisplayStatus(Me, .Message)
            End With
        End If

        'Read Ret-Master
        _holdRetMasterData = New UtahServerCalls.RetMasterData
        With _holdRetMasterData
            .District = _CurrentEmployee.District
            .SSN = _CurrentEmployee.SSN
        End With
        ' If the master read fails, the name boxes and the mode are left as they were.
        If UtahServerCalls.GetRetMasterRecord(_holdRetMasterData) Then
            With _holdRetMasterData.Record
                ' A UtrmSsn of Nothing after a successful read is treated as no record on file.
                If Not IsNothing(.UtrmSsn) Then
                    ' Formats a nine-digit SSN as 3-2-4 groups, so "123456789" becomes
                    ' "123-45-6789".
                    txtSSN.Text = Mid(.UtrmSsn, 1, 3) + "-" + Mid(.UtrmSsn, 4, 2) + "-" + Mid(.UtrmSsn, 6, 4)
                    txtLastName.Text = .UtrmLastName
                    txtFirstName.Text = .UtrmFirstName
                    txtMiddleInit.Text = .UtrmMidInit
                    ' An existing record switches the form to CHANGE_MODE unless the form was
                    ' opened in VIEW_ONLY_MODE.
                    If Me.Mode <> QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.VIEW_ONLY_MODE Then Me.Mode = QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.CHANGE_MODE
                Else       'Not in the database
                    ' When no record is on file and the form can be edited, the form goes to
                    ' ADD_MODE and the record object is filled with the keys and blank names.
                    ' SaveData then only has to copy the name boxes in before adding it. In
                    ' VIEW_ONLY_MODE nothing is filled in.
                    If Me.Mode <> QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.VIEW_ONLY_MODE Then
                        Me.Mode = QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.ADD_MODE
                        txtSSN.Text = Mid(_CurrentEmployee.SSN, 1, 3) + "-" + Mid(_CurrentEmployee.SSN, 4, 2) + "-" + Mid(_CurrentEmployee.SSN, 6, 4)
                        With _holdRetMasterData.Record
                            .UtrmSsn0 = "0"
                            ' The keys come from _CurrentEmployee because there is no stored
                            ' record to copy them from; UtrmSsn0 is set to "0".
                            .UtrmSsn = _CurrentEmployee.SSN
                            .UtrmDiNo = _CurrentEmployee.District
                            .UtrmFirstName = ""
                            .UtrmLastName = ""
                            .UtrmMidInit = ""
                        End With
                    End If
                End If
            End With
        End If

        'Retirement Record
        _holdRetDetailData = New UtahServerCalls.RetDetailData
        With _holdRetDetailData
            .District = _CurrentEmployee.District
            .SSN = _CurrentEmployee.SSN
            ' Depends on txtRetSys having been filled by the system read above. If that read
            ' failed, whatever text the box already held is used.
            .CurrentRetSys = txtRetSys.Text
        End With
        If UtahServerCalls.GetRetDetailRecord(_holdRetDetailData) Then
            Dim strField As String = ""
            Dim strOrder As String = ""
            Dim strSortExpression As String = ""
            strField = "SeqNo"
            strOrder = " ASC"
            strSortExpression = "{0} {1}"
            ' Builds "SeqNo  ASC" (strOrder carries its own leading space), so the grid lists
            ' detail rows by SeqNo.
            _holdRetDetailData.RetDetailTable.DefaultView.Sort = String.Format(strSortExpression, strField, strOrder)
            ' assign a default value to a binding source
            Dim dataBindingSource As New BindingSource
            '------------------------------
            dataBindingSource = New BindingSource
            dataBindingSource.DataSource = _holdRetDetailData.RetDetailTable
            ' Rebinding replaces the previous source. When the detail read fails, the grid keeps
            ' its earlier DataSource.
            grdMain.DataSource = dataBindingSource
        End If
        ' Reset last, so the load itself never leaves the form dirty. The controls are then
        ' enabled to match the mode the master read settled on.
        _IsDirty = False
        EnableDisableFields()
    End Sub
    ''' <summary>
    ''' Returns True only after a successful write. With SaveAndClose True it only clears _IsDirty
    ''' and leaves the closing to the caller; with False it rereads through GetData. In modes other
    ''' than ADD_MODE and CHANGE_MODE nothing is sent and the function returns False.
    ''' </summary>
    Private Function SaveData(ByVal SaveAndClose As Boolean) As Boolean
        If Not ValidData() Then Return False
        ' In ADD_MODE only the master record is written. The grid is disabled in that mode, so
        ' there are no detail rows to send.
        If Me.Mode = QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.ADD_MODE Then
            ' Update the Ret-Master record
            ' Processing:  If a change read-for-update (create because it is for Add)--> REWRITE
            With _holdRetMasterData.Record
                .UtrmLastName = txtLastName.Text.Trim
                .UtrmFirstName = txtFirstName.Text.Trim
                .UtrmMidInit = txtMiddleInit.Text.Trim
            End With
            _holdRetMasterData.UpdateType = UtahServerCalls.RetMasterData.TypeOfUpdate.Add
            ' On failure the record's DBError text is shown, and the form stays in ADD_MODE with
            ' its entries intact.
            If Not UtahServerCalls.UpdateRetMasterRecord(_holdRetMasterData) Then
                MsgBox(_holdRetMasterData.DBError, MsgBoxStyle.OkOnly, "")
                Return False
            Else
                If SaveAndClose Then
                    ' No reread here because the form is about to close.
                    _IsDirty = False
                Else        ' refres the screen
                    _InitialLoad = True
                    ' Rereading lets GetData find the new record and move the form into
                    ' CHANGE_MODE, which enables the grid and the line buttons.
                    GetData()
                    _InitialLoad = False
                End If
                modGlobal.SetFormDisplayStatus(Me, "Add Successful")
                Return True
            End If
        ElseIf Me.Mode = QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.CHANGE_MODE Then
            ' Names are compared after trimming, so a change made only of leading or trailing
            ' spaces does not trigger a master update.
            If (txtLastName.Text.Trim <> _holdRetMasterData.Record.UtrmLastName.Trim) OrElse _
                    (txtFirstName.Text.Trim <> _holdRetMasterData.Record.UtrmFirstName.Trim) OrElse _
                    (txtMiddleInit.Text.Trim <> _holdRetMasterData.Record.UtrmMidInit.Trim) Then
                ' Update the Ret-Master record
                ' Processing:  If a change read-for-update (create because it is for Add)--> REWRITE
                With _holdRetMasterData.Record
                    .UtrmLastName = txtLastName.Text.Trim
                    .UtrmFirstName = txtFirstName.Text.Trim
                    .UtrmMidInit = txtMiddleInit.Text.Trim
                End With
                _holdRetMasterData.UpdateType = UtahServerCalls.RetMasterData.TypeOfUpdate.Change
                If Not UtahServerCalls.UpdateRetMasterRecord(_holdRetMasterData) Then
                    MsgBox(_holdRetMasterData.DBError, MsgBoxStyle.OkOnly, "")
                    Return False
                End If
            End If
            ' Update/Create the Ret-Detail record
            If Not UtahServerCalls.UpdateRetDetailRecord(_holdRetDetailData) Then
                ' The detail table is sent on every change save, even when no row changed. Any
                ' master update above has already been made by the time this runs, so a detail
                ' failure reported here leaves that master change in place.
                MsgBox(_holdRetDetailData.DBError, MsgBoxStyle.OkOnly, "")
                Return False
            Else
                If SaveAndClose Then
                    _IsDirty = False
                Else        ' refres the screen
                    _InitialLoad = True
                    GetData()
                    _InitialLoad = False
                End If
                modGlobal.SetFormDisplayStatus(Me, "Update Successful")
                Return True
            End If
        End If
    End Function
    ''' <summary>
    ''' Shows a message for the first problem found and returns False. The names are checked in
    ''' every mode; detail rows are checked only outside ADD_MODE.
    ''' </summary>
    Private Function ValidData() As Boolean
        If (txtLastName.Text.Trim = "") Then
            MsgBox("The Last Name field cannot be space.", MsgBoxStyle.OkOnly, "")
            Return False
        End If

        If (txtFirstName.Text.Trim = "") Then
            MsgBox("The First Name field cannot be space.", MsgBoxStyle.OkOnly, "")
            Return False
        End If

        ' A new master has no detail rows to check, because the grid is disabled in ADD_MODE.
        If Me.Mode = QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.ADD_MODE Then
            Return True
        End If

        ' In Change Mode, check Ret-Detail Data
        Me.grdMain.EndEdit()
        ' The EndEdit above commits any cell still being edited, so its value is in the table
        ' before the row checks below read it.
        modGlobal.DataTableForceChangedRowsToUpdate(_holdRetDetailData.RetDetailTable)
        Dim intRowNo As Integer = 0
        ' intRowNo counts non-deleted rows in the table's own row order, which can differ from the
        ' SeqNo order shown in the grid.
        For Each drv As DataRow In _holdRetDetailData.RetDetailTable.Rows()
            If drv.RowState <> DataRowState.Deleted Then
                intRowNo = intRowNo + 1
                ' Only fields the user edits are checked; Different, ExRt, OA and SeqNo are not.
                ' Amount fields can only be blank if a user cleared them, since new rows start at
                ' 0.
                If drv("RptMonth").ToString.Trim = "" Then
                    MsgBox("Row " & intRowNo & ": The Report Month field cannot be space.", MsgBoxStyle.OkOnly, "")
                    Return False
                End If

                If drv("RptYear").ToString.Trim = "" Then
                    MsgBox("Row " & intRowNo & ": The Report Year field cannot be space.", MsgBoxStyle.OkOnly, "")
                    Return False
                End If

                If drv("RS").ToString.Trim = "" Then
                    MsgBox("Row " & intRowNo & ": The RS field cannot be space.", MsgBoxStyle.OkOnly, "")
                    Return False
                End If

                If drv("AC").ToString.Trim = "" Then
                    MsgBox("Row " & intRowNo & ": The AC field cannot be space.", MsgBoxStyle.OkOnly, "")
                    Return False
                End If

                If drv("CC").ToString.Trim = "" Then
                    MsgBox("Row " & intRowNo & ": The CC field cannot be space.", MsgBoxStyle.OkOnly, "")
                    Return False
                End If

                If drv("PaylineRetGross").ToString.Trim = "" Then
                    MsgBox("Row " & intRowNo & ": The Pay-line Ret Gross field cannot be space.", MsgBoxStyle.OkOnly, "")
                    Return False
                End If

                If drv("EmployeeContribution").ToString.Trim = "" Then
                    MsgBox("Row " & intRowNo & ": The Employee Contribution field cannot be space.", MsgBoxStyle.OkOnly, "")
                    Return False
                End If

                If drv("EmployerPaidContribution").ToString.Trim = "" Then
                    MsgBox("Row " & intRowNo & ": The Employer Paid Contribution field cannot be space.", MsgBoxStyle.OkOnly, "")
                    Return False
                End If

                If drv("HourlyRate").ToString.Trim = "" Then
                    MsgBox("Row " & intRowNo & ": The Hourly Rate field cannot be space.", MsgBoxStyle.OkOnly, "")
                    Return False
                End If

                If drv("PayrollGross").ToString.Trim = "" Then
                    MsgBox("Row " & intRowNo & ": The Payroll Gross field cannot be space.", MsgBoxStyle.OkOnly, "")
                    Return False
                End If

                If drv("PayrollTaxableGross").ToString.Trim = "" Then
                    MsgBox("Row " & intRowNo & ": The Payroll Taxable Gross field cannot be space.", MsgBoxStyle.OkOnly, "")
                    Return False
                End If

                If drv("HoursWorked").ToString.Trim = "" Then
                    MsgBox("Row " & intRowNo & ": The Hours Worked field cannot be space.", MsgBoxStyle.OkOnly, "")
                    Return False
                End If

            End If
        Next

        ' Every non-deleted row passed; an empty table passes as well.
        Return True
    End Function
    ''' <summary>
    ''' CHANGE_MODE enables saving and grid editing. ADD_MODE allows saving the master but locks the
    ''' grid and line buttons until the record exists. Any other mode, including VIEW_ONLY_MODE,
    ''' disables all of them. The name text boxes are not changed here.
    ''' </summary>
    Private Sub EnableDisableFields()
        Select Case Mode
            Case QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.CHANGE_MODE
                mnuSave.Enabled = True
                tsbSave.Enabled = True
                mnuSaveClose.Enabled = True
                tsbSaveClose.Enabled = True
                grdMain.Enabled = True
                tsbDeleteLine.Enabled = True
                tsbAddLine.Enabled = True
            ' In ADD_MODE the save buttons stay on because the master can be saved on its own.
            Case QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.ADD_MODE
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
    End Sub
    Private Sub LoadSettings()
        ' Restores the saved window settings; the two numbers are passed through as given.
        QSSSystem.QSSNetBase.SaveCustomSettings.LoadFormSettings(Me, 1025, 527, "")
    End Sub
    ''' <summary>
    ''' The grid key "frmUTOP01Grid" must match the key FormatMainGrid loads with, or the saved
    ''' column layout will not be restored.
    ''' </summary>
    Private Sub SaveSettings()
        QSSSystem.QSSNetBase.SaveCustomSettings.SaveFormSettings(Me, "")
        QSSSystem.QSSNetBase.SaveCustomSettings.SaveGridSettings(Me.grdMain, True, True, True, "frmUTOP01Grid")
    End Sub
    ''' <summary>
    ''' Description supplies the form-name part of the caption, together with the district string.
    ''' </summary>
    Private Sub setupFormCaption()
        ' *****************************************************************
        '   PURPOSE: To add the Form Name, Current District Number and 
        '            the WinPCS to the Form Caption.
        ' *****************************************************************
        QSSSystem.QSSNetBase.CoreRoutines.SetupFormCaption(Me, Description, modGlobal.GetDistrictString, "QSS/OASIS")
    End Sub
    ''' <summary>
    ''' Creates _SSManager and rearranges the upper strip so an employee panel comes first. It also
    ''' sets up the hidden marquee progress bar and writes the employee name into that panel.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        ' Later Mode changes reuse this manager through the Mode setter.
        _SSManager = New QSSSystem.QSSNetBase.QSSStatusStripManager(Me)
        ' Set up the standard status bars and the Progress Bar.
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, QSSSystem.ConstantsAndStructures.QSSEnumerations.QSSStatusStripMode.smEMPTY, Me.Mode)
        Try
            ' Upper Status Bar
            Dim m As ToolStripItem = _SSManager.MessagePanel
            Dim i As ToolStripItem = _SSManager.ProgressbarPanel
            Dim j As ToolStripItem = _SSManager.DataAccessModePanel
            Dim k As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(k, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(k, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            k.DisplayStyle = ToolStripItemDisplayStyle.Text
            ' DisplayEmployeeName finds this label by the name "EmployeePanel". "Employee Name" is
            ' only placeholder text until then.
            k.Name = "EmployeePanel"
            k.AutoSize = True
            k.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            k.Text = "Employee Name"
            ' Clear removes every item, including the ones just captured, before they are added
            ' back in order.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(k)
            _SSManager.UpperStatusStrip.Items.Add(m)
            _SSManager.UpperStatusStrip.Items.Add(i)
            _SSManager.UpperStatusStrip.Items.Add(j)
        Catch ex As Exception

        End Try
        ' i.e. the WinPCS is currently in
        If Me.Mode <> QSSSystem.ConstantsAndStructures.QSSEnumerations.DATA_FORM_MODE.VIEW_ONLY_MODE Then _SSManager.DataAccessModePanel.Text = "Change"
        ' Kept in _tspProgress. It starts hidden and in marquee style, so it shows motion rather
        ' than a filled value when made visible.
        _tspProgress = _SSManager.ProgressbarPanel
        With _tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250           ' Bleed speed
            .Style = ProgressBarStyle.Marquee      ' To active bleeding
        End With
        ' Both strips get the same background color.
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(CType(CType(181, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(248, Byte), Integer))
        ' Setup the Name on the Upper Status Bar
        Dim strHoldValue As New System.Text.StringBuilder()
        ' strHold(1) declares two elements, indexes 0 and 1, and GetSSN_ExtRef fills both.
        Dim strHold(1) As String
        ' Builds the displayed name, then five spaces, the trimmed first part, one space and the
        ' trimmed second part.
        strHoldValue.Append(Employee.getDisplayedName(_CurrentEmployee))
        strHoldValue.Append(Space(5))
        strHold(0) = "" : strHold(1) = ""
        _SSNClass.GetSSN_ExtRef(_CurrentEmployee, strHold)
        strHoldValue.Append(Trim(strHold(0)))
        strHoldValue.Append(Space(1))
        strHoldValue.Append(Trim(strHold(1)))
        DisplayEmployeeName(strHoldValue.ToString)
    End Sub
    ''' <summary>
    ''' Errors are swallowed, so a missing EmployeePanel leaves the strip unchanged.
    ''' </summary>
    Private Sub DisplayEmployeeName(ByVal EmpName As String)
        Try
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' With AutoGenerateColumns off, the grid shows only the sixteen columns added here. Each is
    ''' bound by DataPropertyName to the detail-table column of the same name, and the add order
    ''' fixes the indexes used by the CRptMonth to CSeqNo constants.
    ''' </summary>
    Private Sub FormatMainGrid()
        With Me.grdMain
            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = True
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Editable = True
            .ReadOnly = False
            ' Users may drag columns to new positions. That changes only where a column is shown;
            ' the handlers compare column indexes, which stay as added.
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            ' Each block adds a column, names it through its constant index, and then sets it up
            ' through that name.
            .Columns.Add(_RptMonthCol)
            .Columns(CRptMonth).Name = "RptMonth"
            .Columns(CRptMonth).HeaderText = "Report Month"
            .Columns("RptMonth").Width = 55
            .Columns("RptMonth").ReadOnly = False
            .Columns("RptMonth").Visible = True
            .Columns("RptMonth").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RptMonth").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RptMonth").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RptMonth").DataPropertyName = "RptMonth"

            .Columns.Add(_RptYearCol)
            .Columns(CRptYear).Name = "RptYear"
            .Columns(CRptYear).HeaderText = "Report Year"
            .Columns("RptYear").Width = 55
            .Columns("RptYear").ReadOnly = False
            .Columns("RptYear").Visible = True
            .Columns("RptYear").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RptYear").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RptYear").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RptYear").DataPropertyName = "RptYear"

            .Columns.Add(_RSCol)
            .Columns(CRS).Name = "RS"
            .Columns(CRS).HeaderText = "RS"
            .Columns("RS").Width = 30
            .Columns("RS").ReadOnly = False
            .Columns("RS").Visible = True
            .Columns("RS").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RS").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("RS").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RS").DataPropertyName = "RS"

            ' Different and SeqNo are plain read-only text columns added by name. They get their
            ' values from the data, either loaded or set by tsbAddLine_Click, not from the user.
            .Columns.Add("Different", "Different")
            .Columns("Different").HeaderText = ""
            .Columns("Different").Width = 15
            .Columns("Different").ReadOnly = True
            .Columns("Different").Visible = True
            .Columns("Different").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Different").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("Different").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Different").DataPropertyName = "Different"

            .Columns.Add(_ACCol)
            .Columns(CAC).Name = "AC"
            .Columns(CAC).HeaderText = "AC"
            .Columns("AC").Width = 25
            .Columns("AC").ReadOnly = False
            .Columns("AC").Visible = True
            .Columns("AC").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("AC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("AC").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AC").DataPropertyName = "AC"

            .Columns.Add(_CCCol)
            .Columns(CCC).Name = "CC"
            .Columns(CCC).HeaderText = "CC"
            .Columns("CC").Width = 25
            .Columns("CC").ReadOnly = False
            .Columns("CC").Visible = True
            .Columns("CC").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("CC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("CC").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("CC").DataPropertyName = "CC"

            .Columns.Add(_PaylineRetGrossCol)
            .Columns(CPaylineRetGross).Name = "PaylineRetGross"
            .Columns(CPaylineRetGross).HeaderText = "Pay-line Ret Gross"
            .Columns("PaylineRetGross").Width = 100
            .Columns("PaylineRetGross").ReadOnly = False
            .Columns("PaylineRetGross").Visible = True
            .Columns("PaylineRetGross").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("PaylineRetGross").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("PaylineRetGross").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PaylineRetGross").DataPropertyName = "PaylineRetGross"

            .Columns.Add(_EmployeeContributionCol)
            .Columns(CEmployeeContribution).Name = "EmployeeContribution"
            .Columns(CEmployeeContribution).HeaderText = "Employee Contribution"
            .Columns("EmployeeContribution").Width = 100
            .Columns("EmployeeContribution").ReadOnly = False
            .Columns("EmployeeContribution").Visible = True
            .Columns("EmployeeContribution").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmployeeContribution").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmployeeContribution").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmployeeContribution").DataPropertyName = "EmployeeContribution"

            .Columns.Add(_EmployerPaidContributionCol)
            .Columns(CEmployerPaidContribution).Name = "EmployerPaidContribution"
            .Columns(CEmployerPaidContribution).HeaderText = "Employer Paid Contribution"
            .Columns("EmployerPaidContribution").Width = 100
            .Columns("EmployerPaidContribution").ReadOnly = False
            .Columns("EmployerPaidContribution").Visible = True
            .Columns("EmployerPaidContribution").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("EmployerPaidContribution").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("EmployerPaidContribution").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("EmployerPaidContribution").DataPropertyName = "EmployerPaidContribution"

            .Columns.Add(_HourlyRateCol)
            .Columns(CHourlyRate).Name = "HourlyRate"
            .Columns(CHourlyRate).HeaderText = "Hourly Rate"
            .Columns("HourlyRate").Width = 60
            .Columns("HourlyRate").ReadOnly = False
            .Columns("HourlyRate").Visible = True
            .Columns("HourlyRate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("HourlyRate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("HourlyRate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("HourlyRate").DataPropertyName = "HourlyRate"

            .Columns.Add(_HoursWorkedCol)
            .Columns(CHoursWorked).Name = "HoursWorked"
            .Columns(CHoursWorked).HeaderText = "Hours Worked"
            .Columns("HoursWorked").Width = 60
            .Columns("HoursWorked").ReadOnly = False
            .Columns("HoursWorked").Visible = True
            .Columns("HoursWorked").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("HoursWorked").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("HoursWorked").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("HoursWorked").DataPropertyName = "HoursWorked"

            .Columns.Add(_PayrollGrossCol)
            .Columns(CPayrollGross).Name = "PayrollGross"
            .Columns(CPayrollGross).HeaderText = "Payroll Gross"
            .Columns("PayrollGross").Width = 100
            .Columns("PayrollGross").ReadOnly = False
            .Columns("PayrollGross").Visible = True
            .Columns("PayrollGross").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("PayrollGross").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("PayrollGross").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PayrollGross").DataPropertyName = "PayrollGross"

            .Columns.Add(_PayrollTaxableGrossCol)
            .Columns(CPayrollTaxableGross).Name = "PayrollTaxableGross"
            .Columns(CPayrollTaxableGross).HeaderText = "Payroll Taxable Gross"
            .Columns("PayrollTaxableGross").Width = 100
            .Columns("PayrollTaxableGross").ReadOnly = False
            .Columns("PayrollTaxableGross").Visible = True
            .Columns("PayrollTaxableGross").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("PayrollTaxableGross").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("PayrollTaxableGross").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PayrollTaxableGross").DataPropertyName = "PayrollTaxableGross"

            ' ExRt and OA are combo columns whose lists were set in LoadDropdowns.
            .Columns.Add(_ExRtCol)
            .Columns(CExRt).Name = "ExRt"
            .Columns(CExRt).HeaderText = "Ex Rt"
            .Columns("ExRt").Width = 40
            .Columns("ExRt").ReadOnly = False
            .Columns("ExRt").Visible = True
            .Columns("ExRt").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("ExRt").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("ExRt").DataPropertyName = "ExRt"

            .Columns.Add(_OACol)
            .Columns(COA).Name = "OA"
            .Columns(COA).HeaderText = "O A"
            .Columns("OA").Width = 40
            .Columns("OA").ReadOnly = False
            .Columns("OA").Visible = True
            .Columns("OA").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("OA").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("OA").DataPropertyName = "OA"

            .Columns.Add("SeqNo", "SeqNo")
            .Columns("SeqNo").HeaderText = "Seq No"
            .Columns("SeqNo").Width = 35
            .Columns("SeqNo").ReadOnly = True
            .Columns("SeqNo").Visible = True
            .Columns("SeqNo").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("SeqNo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("SeqNo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("SeqNo").DataPropertyName = "SeqNo"
        End With
        ' Loaded after all the columns exist, so saved widths and settings can apply to them; the
        ' key matches SaveSettings.
        Call QSSSystem.QSSNetBase.SaveCustomSettings.LoadGridSettings(Me.grdMain, True, True, False, "frmUTOP01Grid")
    End Sub
    ''' <summary>
    ''' Builds two separate lookup tables with the same three rows (blank, Y and N) for ExRt and OA.
    ''' Each cell stores the Key and shows the Description, and the blank row gives empty values a
    ''' matching entry.
    ''' </summary>
    Private Sub LoadDropdowns()
        Dim dc As New DataTable
        Dim ec As New DataTable

        With dc
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))

            Dim drf As DataRow
            drf = .NewRow()
            drf("Key") = ""
            drf("Description") = ""
            .Rows.Add(drf)
            drf = .NewRow()
            drf("Key") = "Y"
            drf("Description") = "Y - Yes"
            .Rows.Add(drf)
            drf = .NewRow()
            drf("Key") = "N"
            drf("Description") = "N - No"
            .Rows.Add(drf)
        End With

        ' ExRt gets the dc table; OA below gets its own ec table, so the two columns never share
        ' one DataTable.
        With _ExRtCol
            .DataSource = dc
            .ValueMember = "Key"
            .DisplayMember = "Description"
            .DropDownWidth = 100
        End With

        With ec
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))

            Dim dre As DataRow
            dre = .NewRow()
            dre("Key") = ""
            dre("Description") = ""
            .Rows.Add(dre)
            dre = .NewRow()
            dre("Key") = "Y"
            dre("Description") = "Y - Yes"
            .Rows.Add(dre)
            dre = .NewRow()
            dre("Key") = "N"
            dre("Description") = "N - No"
            .Rows.Add(dre)
        End With

        With _OACol
            .DataSource = ec
            .ValueMember = "Key"
            .DisplayMember = "Description"
            .DropDownWidth = 100
        End With
    End Sub
    ''' <summary>
    ''' Only tooltip text and images are set here. The key names in the tooltips are labels only; no
    ''' key handling is set up here.
    ''' </summary>
    Private Sub SetupIcons()
        ' SAVE          +         CLOSE
        Me.mnuSave.ToolTipText = "Save"
        Me.mnuSave.Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
        Me.tsbSave.ToolTipText = "Save [F9]"
        Me.tsbSave.Image = QSSGlobal.GetQSSIcon("icoDISJ24").ToBitmap
        Me.mnuSaveClose.ToolTipText = "Save and Close"
        Me.mnuSaveClose.Image = QSSGlobal.GetQSSIcon("icoFOLDERANDDISK24").ToBitmap
        Me.tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        Me.tsbSaveClose.Image = QSSGlobal.GetQSSIcon("icoFOLDERANDDISK24").ToBitmap
        Me.mnuClose.ToolTipText = "Close [F12]"
        Me.mnuClose.Image = QSSGlobal.GetQSSIcon("icoEXITS24").ToBitmap
        Me.tsbClose.ToolTipText = "Close [F12]"
        Me.tsbClose.Image = QSSGlobal.GetQSSIcon("icoEXITS24").ToBitmap
        ' PRINT
        Me.mnuPrint.ToolTipText = "Print this Form [F11]"
        Me.mnuPrint.Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        Me.tsbPrintForm.ToolTipText = "Print this Form [F11]"
        Me.tsbPrintForm.Image = QSSGlobal.GetQSSIcon("icoPRINTSCREEN24").ToBitmap
        ' GRID OUTPUT
        Me.mnuGridOutput.Image = QSSGlobal.GetQSSIcon("icoTABLE24").ToBitmap
        Me.tsbGridOutput.ToolTipText = "Grid Output [Shift + F11]"
        Me.tsbGridOutput.Image = QSSGlobal.GetQSSIcon("icoTABLE24").ToBitmap
        ' ADD / DELETE LINE
        Me.tsbAddLine.ToolTipText = "Add Line"
        Me.tsbAddLine.Image = QSSGlobal.GetQSSIcon("icoCREATE24").ToBitmap
        Me.tsbDeleteLine.ToolTipText = "Delete Line"
        Me.tsbDeleteLine.Image = QSSGlobal.GetQSSIcon("icoDELETE24").ToBitmap
        ' Form Icon
        Me.Icon = QSSGlobal.GetQSSIcon("icoCONTACT24")
    End Sub
End Class
