' Lets a user view and edit the use-type records of one district in a grid, where each row holds a
' type, an include/exclude access flag, read-only audit fields, and a hidden sequence number and
' original type. On load the form builds its status strips, fills the district list, lays out the
' grid columns and combo lists, and then DisplayData fetches the chosen district's table into
' _holdUseTypeData and binds it to grdMain. Adding, deleting and committed combo changes set
' _IsDirty, and EnableDisableFields turns the save buttons on from it. SaveData checks for
' duplicate types, then sends the table's deleted, modified and added rows to the server in that
' order and reloads. The _InitialLoad flag keeps grid and district handlers quiet while code, not
' the user, is changing the grid.
Option Explicit On
Option Strict On


Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.Databases
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures

Public Class frmMFUseType


#Region "Class Variables"
    ''' <summary>
    ''' Current data mode; the Mode setter stores NONE_MODE instead of any other mode when the link
    ''' node's SecurityFlag is not "W".
    ''' </summary>
    Private _MyMode As TELTANOREnumerations.DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _HatchColor As Color
    ''' <summary>
    ''' Records the object passed to CloseForm before the form closes.
    ''' </summary>
    Private _CloseCaller As Object

    'Form Level Variables
    Private _IsSaved As Boolean
    ''' <summary>
    ''' The form's only dirty marker: set True by add, delete and committed combo choices, reset to
    ''' False by DisplayData, and read through IsDirty.
    ''' </summary>
    Private _IsDirty As Boolean = False
    ''' <summary>
    ''' True only while Save and Close runs, so FormClosing skips its unsaved-changes prompt and
    ''' SaveData skips its reload.
    ''' </summary>
    Private _SaveClose As Boolean
    Private _SSManager As TELTANORStatusStripManager
    ''' <summary>
    ''' Points at the status strip's progress panel, which SetUpStatusStrips leaves hidden in
    ''' marquee style.
    ''' </summary>
    Private tspProgress As System.Windows.Forms.ToolStripProgressBar

    ''' <summary>
    ''' True from the start of Load until Shown, and again around each reload and row addition;
    ''' while True the grid editing and combo handlers exit at once and a district change only
    ''' updates the name label.
    ''' </summary>
    Private _InitialLoad As Boolean = True

    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean

    Private _MyLinkNode As LinkNode

    ''' <summary>
    ''' Shared, so the Ctrl+H highlight toggle state is the same for every open instance of this
    ''' form.
    ''' </summary>
    Private Shared _PinkON As Boolean
    ''' <summary>
    ''' Caption text used by Description when no link node has been set.
    ''' </summary>
    Private _DEFAULTDESC As String = "PERS SC Type"

    ''' <summary>
    ''' Holds the loaded district, its masterfile table bound to the grid, and the record SaveData
    ''' sends; DisplayData replaces it with a new instance, so the table's row states describe all
    ''' changes since the last load.
    ''' </summary>
    Dim _holdUseTypeData As GlobalServerCalls.UseTypeData

    ''' <summary>
    ''' Column objects added to grdMain by FormatMainGrid; the two combo columns get their lists in
    ''' LoadDropdowns.
    ''' </summary>
    Private _DistrictCol As New TELTANORTextBoxColumn
    Private _TypeCol As New DataGridViewComboBoxColumn
    Private _AccessFlagCol As New DataGridViewComboBoxColumn
    Private _AuditIDCol As New TELTANORTextBoxColumn
    Private _AuditDateCol As New TELTANORTextBoxColumn
    Private _AuditTimeCol As New TELTANORTextBoxColumn
    Private _SeqNoCol As New TELTANORTextBoxColumn
    Private _OriginalTypeCol As New TELTANORTextBoxColumn

    ''' <summary>
    ''' District whose rows are loaded; new rows are stamped with it and the dropdown is set back to
    ''' it when the user cancels a district change.
    ''' </summary>
    Dim _CurrentDistrict As String = ""
    ''' <summary>
    ''' Set while code resets the district dropdown, so the change event raised by that reset
    ''' returns without prompting again.
    ''' </summary>
    Dim _SettingDropdown As Boolean = False

    ''' <summary>
    ''' Column indexes, matching the order FormatMainGrid adds the columns; changing one side means
    ''' changing the other.
    ''' </summary>
    Const CDistrict As Integer = 0
    Const CTypeCol As Integer = 1
    Const CAccessFlag As Integer = 2
    Const CAuditID As Integer = 3
    Const CAuditDate As Integer = 4
    Const CAuditTime As Integer = 5
    Const CSeqNo As Integer = 6
    Const COriginalType As Integer = 7

#End Region

#Region "Initialize"


    ''' <summary>
    ''' Builds the designer controls; all data loading waits for the Load event.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Property for the LinkNode
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

#End Region

#Region "Form Functionality"

    ''' <summary>
    ''' Handler for when the form is being closed
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing

        ' A pending close is stopped when the user cancels or a requested save fails; choosing No
        ' closes and drops the edits.
        Dim Response As DialogResult

        ' Save and Close has already saved, so no prompt is needed.
        If Not _SaveClose Then

            If IsDirty() Then

                Response = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                If Response = DialogResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                ElseIf Response = DialogResult.Yes Then
                    ' A failed save keeps the form open so the edits are not lost.
                    If Not SaveData(Nothing) Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If

            End If
        End If

        ' Form and grid layout are stored on every close that goes through; the grid key matches
        ' the one FormatMainGrid loads.
        SaveCustomSettings.SaveFormSettings(Me, "")
        SaveCustomSettings.SaveGridSettings(grdMain, True, True, True, "frmMFUseTypeGrid")

    End Sub

    ''' <summary>
    ''' Order matters: the district list must be filled before DisplayData reads its text, and the
    ''' columns and combo lists must exist before rows are bound.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Keeps the district change event raised while the list is filled from reloading the grid.
        _InitialLoad = True

        ' Set up icons
        SetupIcons()

        ' setup form status strips
        SetUpStatusStrips()

        ' Load data
        LoadDistrictDropdown(qcboDistricts, False, True)


        ' Load the stored user settings for the form 
        SaveCustomSettings.LoadFormSettings(Me, 525, 539, "")


        'Set the save location for the grids
        grdMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"


        ' Adds the eight bound columns; AutoGenerateColumns is turned off in it, so only these
        ' show.
        FormatMainGrid()


        ' Gives the Type and Access Flag combos their lists before any rows display.
        LoadDropdowns()

        ' Loads the district now showing in the dropdown and clears the dirty state.
        DisplayData()


    End Sub

    ''' <summary>
    ''' The caption is rebuilt on every paint from Description and the district string; any error is
    ''' ignored so painting goes on.
    ''' </summary>
    Private Sub frmMFUseType_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

        Try
            CoreRoutines.SetupFormCaption(Me, Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' The form is now up, so later changes come from the user and the editing handlers may run.
    ''' </summary>
    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Activate()
        _InitialLoad = False
    End Sub

    ''' <summary>
    ''' Creates the status strip manager that DisplayStatus and DisplayMode use; until it runs both
    ''' of them skip the strip.
    ''' </summary>
    Private Sub SetUpStatusStrips()

        ' Set up the form's status strips
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True,
                                     TELTANOREnumerations.TELTANORStatusStripMode.Field,
                                     TELTANOREnumerations.DATA_FORM_MODE.CHANGE_MODE)

        ' Add a custom panel on the upper status strip to display employee name, ID
        ' NOTE: This does not work well in VS 2005 IDE since the form layout often
        ' changes when the modal dialog opens and closes - use coding techniques
        ' to force panel order and location to repair the layout
        Try
            ' References to the three standard panels are kept so they can be put back after the
            ' strip is cleared.
            Dim holdMessagePanel As ToolStripItem = _SSManager.MessagePanel
            Dim holdProgressPanel As ToolStripItem = _SSManager.ProgressbarPanel
            Dim holdModePanel As ToolStripItem = _SSManager.DataAccessModePanel

            Dim EmployeePanel As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            With TryCast(EmployeePanel, ToolStripStatusLabel)
                .BorderSides = ToolStripStatusLabelBorderSides.All
                .BorderStyle = Border3DStyle.SunkenInner
            End With
            EmployeePanel.DisplayStyle = ToolStripItemDisplayStyle.Text
            EmployeePanel.Name = "EmployeePanel"
            EmployeePanel.AutoSize = True
            EmployeePanel.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            EmployeePanel.Text = "Employee Name"

            ' Reset upper strip order
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(holdMessagePanel)
            _SSManager.UpperStatusStrip.Items.Add(holdProgressPanel)
            _SSManager.UpperStatusStrip.Items.Add(holdModePanel)
        Catch ex As Exception

        End Try


        ' Set the initial value for the mode panel
        _SSManager.DataAccessModePanel.Text = "Change"

        ' Set up the progress bar
        tspProgress = _SSManager.ProgressbarPanel
        ' Hidden marquee bar, so no value stepping is needed to show activity.
        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With

        ' Set strip back color
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(181, 207, 248)

    End Sub

    ''' <summary>
    ''' Property for the Mode
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
        Get
            ' Returns the mode as stored, possibly already lowered to NONE_MODE by the setter.
            Return _MyMode
        End Get
        Set(ByVal value As TELTANOREnumerations.DATA_FORM_MODE)
            'Check if we are trying to change anything, but we are on a read only link
            'if so set mode back to none
            'All the setting of Access read only should be done before hand.
            If value <> TELTANOREnumerations.DATA_FORM_MODE.NONE_MODE Then
                If _MyLinkNode.SecurityFlag <> "W" Then
                    value = TELTANOREnumerations.DATA_FORM_MODE.NONE_MODE
                End If
            End If
            _MyMode = value

            ' Shows the stored mode on the status strip once the strips exist.
            DisplayMode()
        End Set
    End Property

    ''' <summary>
    ''' Lets the user switch districts, first offering to save edits to the district being left, and
    ''' reloads the grid for the new one.
    ''' </summary>
    Private Sub qcbDistricts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles qcboDistricts.SelectedIndexChanged
        'check for dirty data
        Dim Response As DialogResult

        Try
            ' Ignores the change event raised when code puts the old district back.
            If _SettingDropdown Then
                Exit Sub
            End If
            If IsDirty() Then

                Response = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)

                ' On Cancel the dropdown text is put back; the event this raises exits at once
                ' because _SettingDropdown is set, and Finally clears the flag.
                If Response = DialogResult.Cancel Then
                    _SettingDropdown = True
                    qcboDistricts.Text = _CurrentDistrict
                    Exit Sub
                ElseIf Response = DialogResult.Yes Then
                    ' A failed save also puts the old district back so the unsaved rows stay on
                    ' screen; choosing No falls through and the reload drops them.
                    If Not SaveData(Nothing) Then
                        _SettingDropdown = True
                        qcboDistricts.Text = _CurrentDistrict
                        Exit Sub
                    End If
                End If
            End If
            qlDiName.Text = ""
            ' District "00" has no name lookup and is labelled as global access.
            If qcboDistricts.Text = "00" Then
                qlDiName.Text = "Global Access"
            Else
                qlDiName.Text = GetDistrictName(qcboDistricts.Text)
            End If


            ' During Load, DisplayData runs later in DataForm_Load, so only the label is set here.
            If _InitialLoad Then
                Exit Sub
            End If

            ' Keeps grid events raised by rebinding from running the editing handlers; DisplayData
            ' itself clears _IsDirty.
            _InitialLoad = True
            'delete datasource in grid if it is already there
            DisplayData()

            _InitialLoad = False


        Catch ex As Exception
        Finally
            _SettingDropdown = False

        End Try
    End Sub

    ''' <summary>
    ''' Appends a blank row for the loaded district with the next sequence number from
    ''' GetNextSeqNum; its empty OriginalType leaves the Type combo editable for that row.
    ''' </summary>
    Private Sub tsbAddLine_Click(sender As Object, e As EventArgs) Handles tsmAddLine.Click, tsbAddLine.Click

        Try

            Try
                ' Suppresses the editing handlers while the new row is added and selected.
                _InitialLoad = True

                Dim row As DataRow = _holdUseTypeData.MasterfileData.NewRow()
                row("District") = _CurrentDistrict
                row("Type") = ""
                row("AccessFlag") = ""
                row("AuditID") = ""
                row("AuditDate") = ""
                row("AuditTime") = ""
                ' The sequence number is the only key used to tell rows apart when deleting,
                ' locking the Type combo and checking duplicates.
                row("SeqNo") = _holdUseTypeData.GetNextSeqNum()
                row("OriginalType") = ""
                _holdUseTypeData.MasterfileData.Rows.Add(row)

                ' Columns are not sortable, so the row just added to the bound table is the last
                ' grid row.
                grdMain.GoToRow(grdMain.RowCount - 1)
                _IsDirty = True

                EnableDisableFields()

            Catch ex As Exception
            End Try

            ' Cleared here too when the inner block failed, such as when no table is loaded yet.
            _InitialLoad = False

        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Deletes the selected row after confirmation by matching its hidden SeqNo against the table
    ''' rows.
    ''' </summary>
    Private Sub tsbDeleteLine_Click(sender As Object, e As EventArgs) Handles tsbDeleteLine.Click, tsmDeleteLine.Click

        Try
            ' Nothing to delete in an empty grid.
            If grdMain.RowCount < 1 Then Exit Sub
            If MsgBox("Are you sure you want to delete the selected row from the grid?", MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then Exit Sub

            Dim SeqNo As String = ""
            ' If the cell can't be read SeqNo stays empty, and only a row with an empty SeqNo
            ' would match.
            Try
                SeqNo = grdMain.GetCellValue(CSeqNo, grdMain.GetCurrentRow).ToString()
            Catch ex As Exception
            End Try

            For Each row As DataRow In _holdUseTypeData.MasterfileData.Rows
                Try
                    ' Deleted rows are skipped first because reading their Current version throws;
                    ' Delete removes an Added row outright, while a loaded row becomes Deleted and
                    ' is sent by SaveData.
                    If row.RowState <> DataRowState.Deleted AndAlso row("SeqNo", DataRowVersion.Current).ToString() = SeqNo Then
                        row.Delete()
                        Exit For
                    End If
                Catch ex As Exception

                End Try
            Next


            ' The form is marked dirty even when no row matched.
            _IsDirty = True

            EnableDisableFields()


        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Sets up the combo editor as a drop-down list when a Type or Access Flag cell starts editing,
    ''' and locks the Type combo on rows that have an OriginalType.
    ''' </summary>
    Private Sub grdMain_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles grdMain.EditingControlShowing

        Try

            If _InitialLoad Then Exit Sub

            Dim col As Integer = grdMain.GetCurrentColumn
            Select Case col

                Case CTypeCol  ' combo


                    ' The grid reuses its combo editing control across cells, so its Enabled state
                    ' must be set again on each showing.
                    Dim oCboBox As DataGridViewComboBoxEditingControl = TryCast(e.Control, DataGridViewComboBoxEditingControl)
                    oCboBox.DropDownStyle = ComboBoxStyle.DropDownList

                    Dim SeqNo As String = ""
                    Dim OriginalModel As String = ""
                    Try
                        SeqNo = grdMain.GetCellValue(CSeqNo, grdMain.GetCurrentRow).ToString()
                    Catch ex As Exception
                    End Try

                    ' Finds this row's OriginalType by SeqNo; reading a deleted row throws, which
                    ' the inner Try absorbs so the loop goes on.
                    For Each row As DataRow In _holdUseTypeData.MasterfileData.Rows
                        Try
                            If row("SeqNo", DataRowVersion.Current).ToString() = SeqNo Then
                                OriginalModel = row("OriginalType", DataRowVersion.Current).ToString()
                                Exit For
                            End If
                        Catch ex As Exception

                        End Try
                    Next


                    ' Example: a new row from tsbAddLine_Click has OriginalType "" and can pick a
                    ' type; a row whose OriginalType is "AB" keeps "AB".
                    If OriginalModel.Trim = "" Then
                        oCboBox.Enabled = True
                    Else
                        oCboBox.Enabled = False
                    End If

                    ' Removing before adding keeps exactly one subscription on the reused editing
                    ' control; removing a handler that is not attached does nothing.
                    RemoveHandler oCboBox.SelectionChangeCommitted, AddressOf ComboSelectionChangeCommitted
                    AddHandler oCboBox.SelectionChangeCommitted, AddressOf ComboSelectionChangeCommitted

                Case CAccessFlag  ' combo


                    Dim oCboBox As DataGridViewComboBoxEditingControl = TryCast(e.Control, DataGridViewComboBoxEditingControl)
                    oCboBox.DropDownStyle = ComboBoxStyle.DropDownList
                    ' Access flags can be changed on every row.
                    oCboBox.Enabled = True

                    RemoveHandler oCboBox.SelectionChangeCommitted, AddressOf ComboSelectionChangeCommitted
                    AddHandler oCboBox.SelectionChangeCommitted, AddressOf ComboSelectionChangeCommitted


            End Select

        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Reacts to a committed combo choice: a locked Type combo is forced back to the row's
    ''' OriginalType, any other committed choice marks the form dirty.
    ''' </summary>
    Private Sub ComboSelectionChangeCommitted(Sender As Object, e As EventArgs)
        Try

            ' Choices made while code is loading rows are not user edits.
            If _InitialLoad Then Exit Sub
            Dim col As Integer = grdMain.CurrentCell.ColumnIndex
            Select Case col
                Case CTypeCol
                    Dim oCboBox As DataGridViewComboBoxEditingControl = CType(Sender, DataGridViewComboBoxEditingControl)
                    ' Locked Type combo: the value must stay the row's OriginalType.
                    If Not oCboBox.Enabled Then
                        Dim OriginalType As String = ""
                        Dim CurrentType As String = ""
                        Try
                            OriginalType = grdMain.GetCellValue(COriginalType, grdMain.GetCurrentRow).ToString()
                        Catch ex As Exception
                        End Try
                        Try
                            CurrentType = oCboBox.SelectedValue.ToString
                        Catch ex As Exception

                        End Try
                        Try
                            ' Example: OriginalType "AB" with "CD" selected sets the combo back to
                            ' "AB"; when they already match nothing changes.
                            If OriginalType <> CurrentType Then
                                oCboBox.SelectedValue = OriginalType
                            End If
                        Catch ex As Exception

                        End Try


                    Else
                        _IsDirty = True  'set form to dirty
                        EnableDisableFields()

                    End If
                Case CAccessFlag
                    _IsDirty = True  'set form to dirty
                    EnableDisableFields()

            End Select

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Refreshes the save buttons from _IsDirty when the grid reports a change; it does not set the
    ''' flag itself.
    ''' </summary>
    Private Sub grdMain_Dirty(Reason As String) Handles grdMain.Dirty
        Try


            If _InitialLoad Then Exit Sub

            EnableDisableFields()

        Catch ex As Exception
        End Try
    End Sub

    Private Sub Form_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Ctrl+H toggles pink highlighting of required fields on this form.
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            'Call to color fields that must be entered pink.
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Closes through CloseForm, so FormClosing still runs its unsaved-changes check.
    ''' </summary>
    Private Sub tsmClose_Click(sender As Object, e As EventArgs) Handles tsmClose.Click,
                                                                         tsbClose.Click

        ' A wait cursor means another toolbar action is still running, so this click is ignored;
        ' the same guard is on print, grid output and both saves.
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            CloseForm(sender)
        Catch ex As Exception
            'Do nothing
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub tsmPrint_Click(sender As Object, e As EventArgs) Handles tsmPrint.Click,
                                                                         tsbPrintForm.Click

        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Prints the form through the shared form printer.
            PrintForm()
        Catch ex As Exception
            'Do nothing
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub mnuGridOutput_Click(sender As Object, e As EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click

        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Hands the grid to its own output routine, which uses the FileSaveLocation set in
            ' DataForm_Load.
            grdMain.OutputGrid()
        Catch ex As Exception
            'Do nothing
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub tsmSave_Click(sender As Object, e As EventArgs) Handles tsmSave.Click,
                                                                        tsbSave.Click

        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' The result is not needed here because SaveData shows its own messages and reloads
            ' the grid on success.
            SaveData(Nothing)

        Catch ex As Exception
            'Do nothing
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub tsmSaveClose_Click(sender As Object, e As EventArgs) Handles tsmSaveClose.Click,
                                                                             tsbSaveClose.Click
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Set before saving so SaveData skips its reload and FormClosing skips the prompt when
            ' Me.Close runs.
            _SaveClose = True
            If Not SaveData(Nothing) Then
                ' Cleared on failure so a later close still asks about unsaved changes.
                _SaveClose = False
                Exit Sub
            End If
            MessageBox.Show("Save succeeded", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Catch ex As Exception
            'Do nothing
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub RearrangeAllScreensToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Asks EmployeeLoader to rearrange the open data forms.
        EmployeeLoader.RearrangeDataForms()
    End Sub

#End Region

#Region "IDataItem Implementation"

    ''' <summary>
    ''' Returns True in every case; the status line is set and then cleared.
    ''' </summary>
    Public Function ValidateData(data As Object) As Boolean

        DisplayStatus("Validating ...")
        DisplayStatus("")

        Return True

    End Function

    ''' <summary>
    ''' Commits grid edits, checks for duplicate types, and writes each changed row to the server,
    ''' returning True only when every call succeeds.
    ''' </summary>
    Public Function SaveData(data As Object) As Boolean

        'must validate data
        'is the data sortable
        'do validations for data
        'if all validations pass
        ' 1)for all records on grid check record state
        ' 2) if added add a new row
        ' 3) if modified update the row
        ' 4) if deleted delete the row
        'update data from original held data

        'need to reindex the datatable by re-selecting it from the database, thereby making everything added modified or deleted
        'lose the table pointers to access the database again

        DisplayStatus("")

        Try
            ' Ends any open cell edit so its value reaches the bound table before row states are
            ' read.
            grdMain.EndEdit()
            DataTableForceChangedRowsToUpdate(_holdUseTypeData.MasterfileData)
        Catch ex As Exception
        End Try

        ' When VerifyData returns False the function reaches its end with no Return, so the VB
        ' default False is returned.
        If VerifyData() Then

            Try
                ' Deletes go first, so a type removed and added again in one session has its old
                ' record deleted before the new one is written.
                For Each row As DataRow In _holdUseTypeData.MasterfileData.Rows

                    Select Case row.RowState
                        Case DataRowState.Deleted
                            Dim HoldMasterfile As New TELTANORSystem.Databases.RETSYS.D_PERS_SC_USE_TY
                            With HoldMasterfile
                                ' A deleted row has no Current version, so every value comes from
                                ' its Original version.
                                .PscuDiNo = row("District", DataRowVersion.Original).ToString
                                .PscuDtkDiNo = .PscuDiNo
                                .PscuType = row("Type", DataRowVersion.Original).ToString
                                .PscuDtkType = .PscuType
                                .PscuAccessFlag = row("AccessFlag", DataRowVersion.Original).ToString.Trim()
                                .PscuMiscFlag02 = ""
                                .PscuMiscFlag03 = ""
                                .PscuMiscFlag04 = ""
                                .PscuMiscFlag05 = ""
                                .PscuMiscFlag06 = ""
                                .PscuMiscFlag07 = ""
                                .PscuMiscFlag08 = ""
                                .PscuMiscFlag09 = ""
                                .PscuMiscFlag10 = ""

                            End With

                            _holdUseTypeData.RecordToUpdate = HoldMasterfile

                            ' On the first failed call the server's error is shown and saving
                            ' stops; calls already made stay made and the table keeps its row
                            ' states.
                            If Not GlobalServerCalls.DeleteUseTypeMasterfile(_holdUseTypeData) Then
                                MsgBox(_holdUseTypeData.DBError)
                                Return False
                            End If

                    End Select
                Next


                For Each row As DataRow In _holdUseTypeData.MasterfileData.Rows

                    Select Case row.RowState
                        Case DataRowState.Modified
                            Dim HoldMasterfile As New TELTANORSystem.Databases.RETSYS.D_PERS_SC_USE_TY
                            With HoldMasterfile
                                ' District and type come from the Original version and only the
                                ' access flag from Current, so a modified row writes its new
                                ' access flag under its loaded key.
                                .PscuDiNo = row("District", DataRowVersion.Original).ToString
                                .PscuDtkDiNo = .PscuDiNo
                                .PscuType = row("Type", DataRowVersion.Original).ToString
                                .PscuDtkType = .PscuType
                                .PscuAccessFlag = row("AccessFlag", DataRowVersion.Current).ToString.Trim()
                                .PscuMiscFlag02 = ""
                                .PscuMiscFlag03 = ""
                                .PscuMiscFlag04 = ""
                                .PscuMiscFlag05 = ""
                                .PscuMiscFlag06 = ""
                                .PscuMiscFlag07 = ""
                                .PscuMiscFlag08 = ""
                                .PscuMiscFlag09 = ""
                                .PscuMiscFlag10 = ""

                            End With

                            _holdUseTypeData.RecordToUpdate = HoldMasterfile

                            If Not GlobalServerCalls.UpdateUseTypeMasterfile(_holdUseTypeData) Then
                                MsgBox(_holdUseTypeData.DBError)
                                Return False
                            End If

                    End Select
                Next


                For Each row As DataRow In _holdUseTypeData.MasterfileData.Rows

                    Select Case row.RowState
                        ' Added rows take all values from the Current version and go through the
                        ' same update call as modified rows.
                        Case DataRowState.Added
                            Dim HoldMasterfile As New TELTANORSystem.Databases.RETSYS.D_PERS_SC_USE_TY
                            With HoldMasterfile
                                .PscuDiNo = row("District", DataRowVersion.Current).ToString()
                                .PscuDtkDiNo = .PscuDiNo
                                .PscuType = row("Type", DataRowVersion.Current).ToString()
                                .PscuDtkType = .PscuType
                                .PscuAccessFlag = row("AccessFlag", DataRowVersion.Current).ToString.Trim()
                                .PscuMiscFlag02 = ""
                                .PscuMiscFlag03 = ""
                                .PscuMiscFlag04 = ""
                                .PscuMiscFlag05 = ""
                                .PscuMiscFlag06 = ""
                                .PscuMiscFlag07 = ""
                                .PscuMiscFlag08 = ""
                                .PscuMiscFlag09 = ""
                                .PscuMiscFlag10 = ""
                            End With

                            _holdUseTypeData.RecordToUpdate = HoldMasterfile

                            If Not GlobalServerCalls.UpdateUseTypeMasterfile(_holdUseTypeData) Then
                                MsgBox(_holdUseTypeData.DBError)
                                Return False
                            End If

                    End Select
                Next

            Catch ex As Exception
                ' Any exception while building or sending records stops the save with its message.
                MsgBox(ex.Message)
                Return False
            End Try

            ' The reload rebuilds the table, which clears row states and the dirty flag; Save and
            ' Close skips it because the form is about to close.
            If Not _SaveClose Then
                'refresh the data
                _InitialLoad = True
                DisplayData()
                _InitialLoad = False
            End If

            Return True
        End If

    End Function

    ''' <summary>
    ''' Returns False, after a message, when two non-deleted rows with different SeqNo share a Type;
    ''' each row is compared with every other, so a pair is found from either side.
    ''' </summary>
    Public Function VerifyData() As Boolean

        'validate data
        Try
            For Each row As DataRow In _holdUseTypeData.MasterfileData.Rows
                If row.RowState <> DataRowState.Deleted Then
                    ' Example: rows with SeqNo 1 and 2 both of Type "AB" fail; two new rows both
                    ' still blank also fail, since "" equals "".
                    Dim HoldType As String = row("Type", DataRowVersion.Current).ToString()
                    Dim HoldSeq As String = row("SeqNo", DataRowVersion.Current).ToString()
                    For Each row1 As DataRow In _holdUseTypeData.MasterfileData.Rows
                        If row1.RowState <> DataRowState.Deleted Then
                            If row1("SeqNo", DataRowVersion.Current).ToString() <> HoldSeq AndAlso HoldType = row1("Type", DataRowVersion.Current).ToString() Then
                                MsgBox("You cannot have multiple types that are the same.")
                                Return False
                            End If
                        End If
                    Next
                End If
            Next


            ' If an exception is caught instead, the function reaches its end and returns the VB
            ' default False.
            Return True
        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Keeps the caller and closes, which raises FormClosing with its usual checks.
    ''' </summary>
    Public Sub CloseForm(caller As Object)

        _CloseCaller = caller

        Me.Close()

    End Sub

    ''' <summary>
    ''' Shows the text for the current Mode on the status strip.
    ''' </summary>
    Public Sub DisplayMode()

        ' Mode can be set before Load has built the status strips; the text is shown only once
        ' they exist.
        If _SSManager IsNot Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Me.Mode)
        End If

    End Sub

#End Region

#Region "Class Functionality"

    ''' <summary>
    ''' Defines the eight grid columns, each bound by DataPropertyName to the same-named column of
    ''' the masterfile table, with SeqNo and OriginalType hidden.
    ''' </summary>
    Private Sub FormatMainGrid()

        With grdMain

            .AutoGenerateColumns = False

            .AutoTabInReadOnlyCell = True
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
            .Editable = True

            .ReadOnly = False

            ' User reordering changes only DisplayIndex, so the column index constants stay valid
            ' for GetCellValue and CurrentCell.
            .AllowUserToOrderColumns = True

            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing


            .Columns.Add(_DistrictCol)
            ' The column is first reached by its index constant right after Add, then by the name
            ' set here.
            .Columns(CDistrict).Name = "District"
            .Columns(CDistrict).HeaderText = "Dist"
            .Columns("District").Width = 50
            .Columns("District").ReadOnly = True
            .Columns("District").Visible = True
            .Columns("District").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("District").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("District").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("District").DataPropertyName = "District"

            .Columns.Add(_TypeCol)
            .Columns(CTypeCol).Name = "Type"
            .Columns(CTypeCol).HeaderText = "Type"
            .Columns("Type").Width = 60
            .Columns("Type").ReadOnly = False
            .Columns("Type").Visible = True
            .Columns("Type").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Type").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Type").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Type").DataPropertyName = "Type"

            .Columns.Add(_AccessFlagCol)
            .Columns(CAccessFlag).Name = "AccessFlag"
            .Columns(CAccessFlag).HeaderText = "Access Flag"
            .Columns("AccessFlag").Width = 115
            .Columns("AccessFlag").ReadOnly = False
            .Columns("AccessFlag").Visible = True
            .Columns("AccessFlag").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("AccessFlag").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AccessFlag").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AccessFlag").DataPropertyName = "AccessFlag"

            .Columns.Add(_AuditIDCol)
            .Columns(CAuditID).Name = "AuditID"
            .Columns(CAuditID).HeaderText = "Audit ID"
            .Columns("AuditID").Width = 50
            .Columns("AuditID").ReadOnly = True
            .Columns("AuditID").Visible = True
            .Columns("AuditID").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("AuditID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AuditID").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AuditID").DataPropertyName = "AuditID"

            .Columns.Add(_AuditDateCol)
            .Columns(CAuditDate).Name = "AuditDate"
            .Columns(CAuditDate).HeaderText = "Audit Date"
            .Columns("AuditDate").Width = 90
            .Columns("AuditDate").ReadOnly = True
            .Columns("AuditDate").Visible = True
            .Columns("AuditDate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("AuditDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("AuditDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AuditDate").DataPropertyName = "AuditDate"

            .Columns.Add(_AuditTimeCol)
            .Columns(CAuditTime).Name = "AuditTime"
            .Columns(CAuditTime).HeaderText = "Audit Time"
            .Columns("AuditTime").Width = 90
            .Columns("AuditTime").ReadOnly = True
            .Columns("AuditTime").Visible = True
            .Columns("AuditTime").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("AuditTime").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("AuditTime").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AuditTime").DataPropertyName = "AuditTime"

            .Columns.Add(_SeqNoCol)
            .Columns(CSeqNo).Name = "SeqNo"
            .Columns(CSeqNo).HeaderText = "SeqNo"
            .Columns("SeqNo").Width = 90
            .Columns("SeqNo").ReadOnly = True
            .Columns("SeqNo").Visible = False
            .Columns("SeqNo").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("SeqNo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("SeqNo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("SeqNo").DataPropertyName = "SeqNo"

            .Columns.Add(_OriginalTypeCol)
            .Columns(COriginalType).Name = "OriginalType"
            .Columns(COriginalType).HeaderText = "Original Type"
            .Columns("OriginalType").Width = 90
            .Columns("OriginalType").ReadOnly = True
            .Columns("OriginalType").Visible = False
            .Columns("OriginalType").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("OriginalType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("OriginalType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("OriginalType").DataPropertyName = "OriginalType"

            'TELTANOR 10002 - column widths and column order to be saved for subsequent logins
            SaveCustomSettings.LoadGridSettings(grdMain, True, True, False, "frmMFUseTypeGrid")
        End With


    End Sub

    ''' <summary>
    ''' Builds the lists behind the Type and Access Flag combos, each keyed by code and shown as
    ''' "code - description".
    ''' </summary>
    Private Sub LoadDropdowns()

        Try

            Dim dt As New DataTable
            With dt
                .Clear()
                .Columns.Add("Key", System.Type.GetType("System.String"))
                .Columns.Add("Description", System.Type.GetType("System.String"))
                Dim r As DataRow = .NewRow()
                ' A blank first entry gives rows whose Type is still "" a matching item in the
                ' combo's list.
                r("Key") = ""
                r("Description") = ""
                .Rows.Add(r)
                Try
                    Dim PERS_SC_TY_DATA As New GlobalServerCalls.SCTypeData()
                    ' If the type lookup fails or throws, the list holds only the blank entry and
                    ' the form still opens.
                    If GlobalServerCalls.GetSCTypeMasterfile(PERS_SC_TY_DATA) Then
                        For Each row As DataRow In PERS_SC_TY_DATA.MasterfileData.Rows
                            Try
                                Dim rowNew As DataRow = dt.NewRow
                                rowNew("Key") = row("Type").ToString()
                                ' Example: Type "AB" with Description "Sample" shows as "AB -
                                ' Sample" and stores "AB".
                                rowNew("Description") = row("Type").ToString() + " - " + row("Description").ToString()
                                dt.Rows.Add(rowNew)
                            Catch ex As Exception
                            End Try
                        Next
                    End If
                Catch ex As Exception
                End Try
            End With

            With _TypeCol
                .DataSource = dt
                .ValueMember = "Key"
                .DisplayMember = "Description"
                .DropDownWidth = 400
            End With


            Dim dt1 As New DataTable
            With dt1
                .Clear()
                .Columns.Add("Key", System.Type.GetType("System.String"))
                .Columns.Add("Description", System.Type.GetType("System.String"))
                Dim r As DataRow = .NewRow()
                ' Access flag choices are blank, "I" for include and "X" for exclude; SaveData
                ' trims the stored flag before sending it.
                r("Key") = ""
                r("Description") = ""
                .Rows.Add(r)
                r = .NewRow()
                r("Key") = "I"
                r("Description") = "I - Include"
                .Rows.Add(r)
                r = .NewRow()
                r("Key") = "X"
                r("Description") = "X - Exclude"
                .Rows.Add(r)
            End With

            With _AccessFlagCol
                .DataSource = dt1
                .ValueMember = "Key"
                .DisplayMember = "Description"
                .DropDownWidth = 100
            End With

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Display the state data
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DisplayData()

        'Clear the orig data
        _holdUseTypeData = New GlobalServerCalls.UseTypeData()
        ' The district to load is taken from the dropdown text and stored in the request under the
        ' property name Distict.
        _CurrentDistrict = qcboDistricts.Text
        _holdUseTypeData.Distict = _CurrentDistrict

        ' The new table is bound even when the load fails (a district with no use types answers
        ' "No data found"), so the grid never shows the rows of the district left.
        If GlobalServerCalls.GetUseTypeMasterfile(_holdUseTypeData) OrElse _holdUseTypeData.MasterfileData IsNot Nothing Then
            Dim BindSource As New BindingSource

            'clear out grid
            BindSource = New BindingSource

            'set the datasource to the masterfile table in the class
            BindSource.DataSource = _holdUseTypeData.MasterfileData

            'set the grid datasource to the bindingsource
            grdMain.DataSource = BindSource

        End If
        ' Whatever the load result, the form counts as clean afterwards and the save buttons
        ' follow.
        _IsDirty = False

        EnableDisableFields()

    End Sub


    ''' <summary>
    ''' Writes a message to the status log when STATUSLogging is on and to the status strip when it
    ''' exists; failures in either are ignored.
    ''' </summary>
    Public Sub DisplayStatus(message As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception

        End Try

        Try
            If _SSManager Is Nothing Then
                Exit Sub
            End If

            _SSManager.setStatusMessage(message)

        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Caption text: the link node's trimmed description, or the default text when no link node is
    ''' set.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Description = _DEFAULTDESC
        Else
            Description = Trim(_MyLinkNode.Description)
        End If
    End Function

    ''' <summary>
    ''' All four save controls, toolbar and menu, are on exactly when IsDirty is True.
    ''' </summary>
    Private Sub EnableDisableFields()

        If IsDirty() Then
            tsbSave.Enabled = True
            tsbSaveClose.Enabled = True
            tsmSave.Enabled = True
            tsmSaveClose.Enabled = True
            Return

        End If

        tsbSave.Enabled = False
        tsbSaveClose.Enabled = False
        tsmSave.Enabled = False
        tsmSaveClose.Enabled = False

    End Sub

    ''' <summary>
    ''' Reads _IsDirty; every save prompt and button state goes through here.
    ''' </summary>
    Private Function IsDirty() As Boolean

        Return _IsDirty

    End Function

    Private Sub PrintForm()

        TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

    Private Sub SetupIcons()

        ' Icons are looked up by name from the shared icon store; menu items and toolbar buttons
        ' for the same action share an image.
        Me.Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        tsmSave.ToolTipText = "Save"
        tsmSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        tsmSaveClose.ToolTipText = "Save and Close"
        tsmSaveClose.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap

        tsmPrint.ToolTipText = "Print this Form"
        tsmPrint.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsmClose.ToolTipText = "Close this Form"
        tsmClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        tsbSaveClose.Image = TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap

        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsbAddLine.ToolTipText = "Add Line [F6]"
        tsbAddLine.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap

        tsmAddLine.ToolTipText = "Add Line"
        tsmAddLine.Image = TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap

        tsbDeleteLine.ToolTipText = "Delete Line [F7]"
        tsbDeleteLine.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        tsmDeleteLine.ToolTipText = "Delete Line"
        tsmDeleteLine.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        mnuGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbGridOutput.ToolTipText = "Grid Output - Shift + F11 "
        tsbGridOutput.Image = TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

    End Sub

#End Region

End Class
