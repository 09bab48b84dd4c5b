' Edits the PERS SC Type masterfile in one grid. The load handler builds the status strips, the
' grid columns and the two combo lists, then DisplayData fetches the whole table through
' GlobalServerCalls into _holdSCTypeData and binds its MasterfileData to grdMain. Users add lines,
' delete lines and edit cells; the grid's Dirty event and the Category combo handler set _IsDirty,
' and EnableDisableFields turns the save buttons on or off from it. SaveData commits pending grid
' edits and runs VerifyData. It then walks the DataTable by row state, sending deletes, then
' modifications, then additions to the server one record at a time, and stops on the first
' failure. _InitialLoad is raised around programmatic changes so combo events during loading or
' adding lines do not count as edits, and _SaveClose lets Save and Close skip both the reload and
' the closing prompt.
Imports TELTANORSystem
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.TELTANORNetBase
Imports System.Drawing.Printing
Imports TELTANORSystem.Databases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.GUI.Controls
Imports System.Windows.Forms
Imports System.IO

''' <summary>
''' Each instance holds its own copy of the masterfile in _holdSCTypeData; only _PinkON is Shared
''' between instances.
''' </summary>
Public Class frmMFSCType

#Region "Members"
    'Form Properties
    Private _MyMode As DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _HatchColor As Color
    ''' <summary>
    ''' Records whichever object called CloseForm; it is set just before Me.Close, so it already
    ''' holds that object while the form is closing.
    ''' </summary>
    Private _CloseCaller As Object
    Private _IsSaved As Boolean
    ''' <summary>
    ''' True only while Save and Close is running: SaveData then skips its reload and
    ''' DataForm_FormClosing skips the unsaved-changes prompt. It is reset to False when that save
    ''' fails.
    ''' </summary>
    Private _SaveClose As Boolean
    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' Starts True so events raised while the form loads are ignored. DisplayData and the add-line
    ''' handler raise it while they change data and lower it afterwards, and
    ''' ComboSelectionChangeCommitted exits while it is True.
    ''' </summary>
    Private _InitialLoad As Boolean = True
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean
    ''' <summary>
    ''' Supplies the caption text through Description and the security flag that the Mode setter
    ''' checks. It must be assigned before Mode is given anything other than NO_ACTION, because that
    ''' setter reads its SecurityFlag without a Nothing check.
    ''' </summary>
    Private _MyLinkNode As LinkNode

    'Highlighter
    Private Shared _PinkON As Boolean

    ''' <summary>
    ''' Caption text used by Description when no link node has been set.
    ''' </summary>
    Private _DEFAULTDESC As String = "PERS SC Type"

    'Memory Variables

    Private _holdSCTypeData As GlobalServerCalls.SCTypeData

    'Grid Variables
    Private _TypeCol As New TELTANORTextBoxColumn
    Private _DescriptionCol As New TELTANORTextBoxColumn
    Private _AbbrevCol As New TELTANORTextBoxColumn
    ''' <summary>
    ''' Category and Use Flag are combo columns whose lists are filled in LoadDropdowns; the other
    ''' columns are text columns.
    ''' </summary>
    Private _CategoryCol As New DataGridViewComboBoxColumn
    Private _TypeActualCol As New TELTANORTextBoxColumn
    Private _UseFlagCol As New DataGridViewComboBoxColumn
    Private _AuditIDCol As New TELTANORTextBoxColumn
    Private _AuditDateCol As New TELTANORTextBoxColumn
    Private _AuditTimeCol As New TELTANORTextBoxColumn
    Private _SeqNoCol As New TELTANORTextBoxColumn
    Private _OriginalTypeCol As New TELTANORTextBoxColumn
    ''' <summary>
    ''' Single dirty flag for the whole grid, read through IsDirty. The add, delete, Dirty and combo
    ''' handlers set it, and only DisplayData clears it, so a save that returns False leaves it set.
    ''' </summary>
    Private _IsDirty As Boolean = False

    ''' <summary>
    ''' Column positions in grdMain. FormatMainGrid adds the columns in exactly this order and first
    ''' addresses them by these indexes, so changing one order without the other mislabels columns
    ''' and misdirects GetCellValue lookups such as CSeqNo.
    ''' </summary>
    Const CTypeCol = 0
    Const CDescription = 1
    Const CAbbrev = 2
    Const CCategory = 3
    Const CTypeActual = 4
    Const CUseFlag = 5
    Const CAuditID = 6
    Const CAuditDate = 7
    Const CAuditTime = 8
    Const CSeqNo = 9
    Const COriginalType = 10

#End Region

#Region "File Handlers and Global Objects"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property
    ''' <summary>
    ''' Prompts only when the close did not come from Save and Close and the grid is dirty. Cancel
    ''' keeps the form open; Yes saves and keeps the form open if SaveData returns False; No closes
    ''' and discards the edits. Form and grid layout are saved on every close that is not cancelled,
    ''' under the same grid key that FormatMainGrid loads.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Result As DialogResult

        If Not _SaveClose Then
            If IsDirty() Then
                Result = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                If Result = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                    Return
                ElseIf Result = Windows.Forms.DialogResult.Yes Then
                    If Not SaveData(Nothing) Then
                        e.Cancel = True
                        Return
                    End If
                End If
            End If
        End If

        'Save Form Settings
        TELTANORNetBase.SaveCustomSettings.SaveFormSettings(Me, "")

        'Save Grid Settings
        TELTANORNetBase.SaveCustomSettings.SaveGridSettings(grdMain, True, True, True, "frmMFSCTypeGrid")

    End Sub
    ''' <summary>
    ''' Order matters here. The status strips are built first so later status messages have a panel
    ''' to go to. The grid columns must exist before LoadDropdowns attaches lists to the Category
    ''' and Use Flag columns, and both must be in place before DisplayData binds the table. Lowering
    ''' _InitialLoad last lets combo commits count as edits from then on.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetupIcons()

        'Setup status strips - 1- ADD, 2- EDIT, 3- VIEW, 4 - DELETE
        SetUpStatusStrips()

        'Set Save Settings
        TELTANORNetBase.SaveCustomSettings.LoadFormSettings(Me, 1025, 539, "")

        'Set TELTANOR grid file save location
        grdMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"

        'Set Grid
        FormatMainGrid()

        'Load Dropdowns
        LoadDropdowns()

        'Display Data
        DisplayData()

        _InitialLoad = False

    End Sub
    ''' <summary>
    ''' Rebuilds the caption on every repaint from Description and the district string; any error is
    ''' swallowed so that painting itself never fails.
    ''' </summary>
    Private Sub frmMFSCType_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            CoreRoutines.SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Brings the form to the front once it first appears.
    ''' </summary>
    Private Sub DataForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Activate()

    End Sub

    ''' <summary>
    ''' Creates the status strip manager for this form in change mode, then rebuilds the upper
    ''' strip. The existing panel items are captured before Clear and added back, so the strip ends
    ''' with the message, progress and access-mode panels, in that order.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        'Setup status strips - 0- None, 1- ADD, 2- EDIT, 3- VIEW, 4 - DELETE
        _SSManager = New TELTANORStatusStripManager(Me)

        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.MODE_CHANGE, DATA_FORM_MODE.CHANG_MODE)

        Try
            'Setup the Custom Panel
            Dim tspMsg As ToolStripItem = _SSManager.MessagePanel
            ' This local progress item exists only inside the Try block; the assignment after the
            ' block sets the form's tspProgress field instead.
            Dim tspProgress As ToolStripItem = _SSManager.ProgressbarPanel
            Dim tspAccessMode As ToolStripItem = _SSManager.DataAccessModePanel
            Dim tspCustom As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            Dim tsslFormat As ToolStripStatusLabel = TryCast(tspCustom, ToolStripStatusLabel)
            tsslFormat.BorderSides = ToolStripStatusLabelBorderSides.All
            tsslFormat.BorderStyle = Border3DStyle.SunkenInner
            tspCustom.DisplayStyle = ToolStripItemDisplayStyle.Text
            tspCustom.Name = "EmployeePanel"
            tspCustom.AutoSize = True
            tspCustom.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            tspCustom.Text = "Employee Name"

            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(tspMsg)
            _SSManager.UpperStatusStrip.Items.Add(tspProgress)
            _SSManager.UpperStatusStrip.Items.Add(tspAccessMode)
        Catch ex As Exception
        End Try
        ' Shown once the strips exist; a later Mode assignment overwrites it through DisplayMode.
        _SSManager.DataAccessModePanel.Text = "Change"

        ' Configured as a hidden marquee bar, so Minimum, Maximum and Step do not drive what it
        ' shows; it stays hidden until code makes it visible.
        tspProgress = _SSManager.ProgressbarPanel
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
        ' Both strips get the same light blue background.
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(181, 207, 248)

    End Sub

#End Region

#Region "IDataForm - Mode"

    ''' <summary>
    ''' Any mode other than NO_ACTION is downgraded to NO_ACTION unless the link node's security
    ''' flag is exactly W, so a caller without write access always ends in NO_ACTION. Setting the
    ''' property also refreshes the access-mode panel through DisplayMode.
    ''' </summary>
    Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As TELTANOREnumerations.DATA_FORM_MODE)
            If value <> DATA_FORM_MODE.NO_ACTION Then
                If _MyLinkNode.SecurityFlag <> "W" Then
                    value = DATA_FORM_MODE.NO_ACTION
                End If
            End If

            _MyMode = value
            DisplayMode()
        End Set
    End Property
#End Region

#Region "File Menu Commands"

#Region "Tool Bar"


#End Region

#End Region

#Region "Main Grid"

    ''' <summary>
    ''' Appends a blank row with a fresh SeqNo and an empty OriginalType to the bound DataTable. The
    ''' empty OriginalType is what later lets grdMain_EditingControlShowing make the Type cell
    ''' editable for this row only. The row stays in the Added state until SaveData sends it.
    ''' </summary>
    Private Sub tsbAddLine_Click(sender As Object, e As EventArgs) Handles tsbAddLine.Click, tsmAddLine.Click
        Try
            Try
                ' Suppresses combo commit handling while the row is created and the grid moves to
                ' it.
                _InitialLoad = True
                Dim NewRow As DataRow = _holdSCTypeData.MasterfileData.NewRow
                NewRow("Type") = ""
                NewRow("Description") = ""
                NewRow("Abbrev") = ""
                NewRow("Category") = ""
                NewRow("TypeActual") = ""
                NewRow("UseFlag") = ""
                NewRow("AuditID") = ""
                NewRow("AuditDate") = ""
                NewRow("AuditTime") = ""
                ' SeqNo is the key the delete and editing handlers use to find this row in the
                ' table, so each row needs a distinct value.
                NewRow("SeqNo") = _holdSCTypeData.GetNextSeqNum
                NewRow("OriginalType") = ""
                _holdSCTypeData.MasterfileData.Rows.Add(NewRow)
                ' Marks the form dirty even if the new row is never filled in, so Save becomes
                ' available at once.
                _IsDirty = True
                'Go to the LAST row, which is the row just added - should be at row _dt.rows.count -1 as are 0 based
                grdMain.GoToRow(grdMain.RowCount - 1) 'Row just added.
                EnableDisableFields()
            Catch ex As Exception
            End Try
            ' Reached even when adding failed, because the inner Try swallows the error, so combo
            ' handling is always turned back on.
            _InitialLoad = False
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation, reads the hidden SeqNo of the current grid row, then deletes the
    ''' first non-deleted table row with the same value. Under DataRow.Delete, a row added since the
    ''' last load is removed outright and never reaches the server. A loaded row is only marked
    ''' Deleted and is sent by the first pass of SaveData.
    ''' </summary>
    Private Sub tsbDeleteLine_Click(sender As Object, e As EventArgs) Handles tsbDeleteLine.Click, tsmDeleteLine.Click
        Dim SeqNo As String
        Dim MyError As Exception
        Dim Result As MsgBoxResult

        Try
            ' There is nothing to delete in an empty grid.
            If grdMain.RowCount < 1 Then Exit Sub

            Result = MsgBox("Are you sure you want to delete the selected row from the grid?", vbOKCancel)
            If Result <> vbOK Then Exit Sub

            'Get the Primary Key of the row
            SeqNo = ""
            Try
                ' If the cell cannot be read, SeqNo stays empty, and then only a row whose SeqNo
                ' text is empty would match.
                SeqNo = grdMain.GetCellValue(CSeqNo, grdMain.GetCurrentRow).ToString
            Catch MyError
            End Try

            For Each mDataRow As DataRow In _holdSCTypeData.MasterfileData.Rows
                Try
                    ' Rows already marked Deleted are skipped because reading their Current
                    ' version throws.
                    If Not mDataRow.RowState = DataRowState.Deleted Then
                        'Avoid null type exception for foreign key contraint items
                        If mDataRow("SeqNo", DataRowVersion.Current).ToString = SeqNo Then
                            'Process Record
                            mDataRow.Delete()
                            Exit For
                        End If
                    End If
                Catch MyError
                End Try
            Next
            'field changed Update Dirty flag and enable/disable save button
            _IsDirty = True
            ' The flag is set even when no row matched, so Save is enabled after any confirmed
            ' delete.
            EnableDisableFields()

        Catch MyError
        End Try

    End Sub
    ''' <summary>
    ''' Sets up each editing control as a cell enters edit mode, chosen by the current column. Type
    ''' is limited to four upper-case characters and is editable only when the row's OriginalType is
    ''' empty, which holds for rows added on this form. For loaded rows Type stays read-only, and
    ''' SaveData sends OriginalType as their key. Use Flag has no case here, so its combo keeps the
    ''' grid's defaults.
    ''' </summary>
    Private Sub grdMain_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles grdMain.EditingControlShowing
        Dim ColNumber As Integer
        Dim qte As TELTANORTextBoxEditingControl
        Dim tempOriginalTypeNo As String
        Dim MyError As Exception
        Dim dtemp As DataGridViewComboBoxEditingControl
        Dim tempSeqNo As String

        Dim MyRow As DataRow

        Try
            'Get the current cell location and seq number
            ColNumber = grdMain.GetCurrentColumn

            Select Case (ColNumber)
                Case CTypeCol
                    qte = TryCast(e.Control, TELTANORTextBoxEditingControl)
                    qte.MaxLength = 4
                    qte.EnforceUpperCase = True

                    tempOriginalTypeNo = ""
                    tempSeqNo = ""
                    'Get the Primary Key of the row
                    Try
                        ' The row is found by its hidden SeqNo rather than by position: rows
                        ' marked Deleted stay in Rows but drop out of the grid, so grid and table
                        ' indexes can differ.
                        tempSeqNo = grdMain.GetCellValue(CSeqNo, grdMain.GetCurrentRow).ToString
                    Catch MyError
                    End Try

                    For Each MyRow In _holdSCTypeData.MasterfileData.Rows
                        Try
                            If MyRow("SeqNo", DataRowVersion.Current).ToString = tempSeqNo Then
                                tempOriginalTypeNo = MyRow("OriginalType", DataRowVersion.Current).ToString
                                Exit For
                            End If
                        Catch MyError
                        End Try
                    Next

                    ' A blank or whitespace OriginalType marks a row that has not yet been loaded
                    ' from the server.
                    If tempOriginalTypeNo.Trim = "" Then
                        qte.Editable = True
                    Else
                        qte.Editable = False
                    End If

                Case CCategory
                    dtemp = TryCast(e.Control, DataGridViewComboBoxEditingControl)
                    '-------------------------------
                    dtemp.DropDownStyle = ComboBoxStyle.DropDownList
                    dtemp.Enabled = True
                    ' The grid reuses one editing control across cells, so the handler is removed
                    ' before it is added, which keeps it attached exactly once.
                    RemoveHandler dtemp.SelectionChangeCommitted, AddressOf ComboSelectionChangeCommitted
                    AddHandler dtemp.SelectionChangeCommitted, AddressOf ComboSelectionChangeCommitted
                    '-------------------------------

                Case CTypeActual
                    ' Type Actual takes the same four-character upper-case form as Type, since
                    ' VerifyData compares it with other rows' Type values.
                    qte = TryCast(e.Control, TELTANORTextBoxEditingControl)
                    qte.MaxLength = 4
                    qte.EnforceUpperCase = True
                    qte.Editable = True

                Case CDescription 'Description
                    qte = TryCast(e.Control, TELTANORTextBoxEditingControl)
                    ' Description allows 60 characters in mixed case; SaveData trims it before
                    ' sending.
                    qte.MaxLength = 60
                    qte.EnforceUpperCase = False
                    qte.Editable = True

                Case CAbbrev
                    qte = TryCast(e.Control, TELTANORTextBoxEditingControl)
                    ' Abbreviation allows 16 upper-case characters and is also trimmed on save.
                    qte.MaxLength = 16
                    qte.EnforceUpperCase = True
                    qte.Editable = True

            End Select

        Catch MyError
        End Try
    End Sub

    ''' <summary>
    ''' Handles commits in the Category combo, which grdMain_Dirty does not cover. Commits are
    ''' ignored while _InitialLoad is True, and commits in any other column are ignored.
    ''' </summary>
    Private Sub ComboSelectionChangeCommitted(Sender As Object, e As EventArgs)
        Dim ColumnNumber As Integer

        Try
            If _InitialLoad Then Exit Sub

            'Get the current cell location
            ColumnNumber = grdMain.CurrentCell.ColumnIndex
            'Update Row
            If ColumnNumber = CCategory Then
                _IsDirty = True
                EnableDisableFields()
            End If

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Marks the form dirty for edits in Type, Description, Abbrev, Type Actual and Use Flag. Other
    ''' columns, including Category (handled by ComboSelectionChangeCommitted) and the read-only
    ''' audit columns, leave the flag as it is. The save buttons are refreshed either way.
    ''' </summary>
    Private Sub grdMain_Dirty(ByVal Reason As String) Handles grdMain.Dirty
        Try

            Select Case grdMain.GetCurrentColumn
                Case CTypeCol
                    _IsDirty = True
                    'field changed Update Dirty flag and enable/disable save button
                Case CDescription
                    _IsDirty = True
                    'field changed Update Dirty flag and enable/disable save button
                Case CAbbrev
                    _IsDirty = True
                    'field changed Update Dirty flag and enable/disable save button
                Case CTypeActual
                    _IsDirty = True
                    'field changed Update Dirty flag and enable/disable save button
                Case CUseFlag
                    _IsDirty = True
                    'field changed Update Dirty flag and enable/disable save button
            End Select

            EnableDisableFields()

        Catch ex As Exception

        End Try
    End Sub


#End Region

#Region "Form Control"

    ''' <summary>
    ''' Ctrl+H toggles required-field highlighting. Because _PinkON is Shared, the toggle state is
    ''' common to every open instance of this form, and the next press on any of them flips it.
    ''' </summary>
    Private Sub Form_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        If e.Control AndAlso e.KeyCode = Keys.H Then
            _PinkON = Not _PinkON
            If _PinkON Then
                RequiredFieldsHighlighter.HighlightRequiredFields(Me)
            Else
                RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The wait cursor also serves as a guard: a second click while a close, print, output or save
    ''' is running returns at once. Finally restores the default cursor even if the action throws.
    ''' </summary>
    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbClose.Click, tsmClose.Click
        If Cursor = Cursors.WaitCursor Then Exit Sub
        'Set the wait cursor
        Try
            Cursor = Cursors.WaitCursor
            CloseForm(sender)
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Same cursor guard, around printing through the shared form printer.
    ''' </summary>
    Private Sub tsmPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmPrint.Click, tsbPrintForm.Click
        If Cursor = Cursors.WaitCursor Then Exit Sub
        'Set the wait cursor
        Try
            Cursor = Cursors.WaitCursor
            PrintForm()
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Same cursor guard, around the grid's own output routine.
    ''' </summary>
    Private Sub mnuGridOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click
        If Cursor = Cursors.WaitCursor Then Exit Sub
        'Set the wait cursor
        Try
            Cursor = Cursors.WaitCursor
            grdMain.OutputGrid()
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Same cursor guard. The result of SaveData is not used here, because SaveData shows its own
    ''' messages and reloads the grid on success.
    ''' </summary>
    Private Sub tsmSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSave.Click, tsmSave.Click
        If Cursor = Cursors.WaitCursor Then Exit Sub
        'Set the wait cursor
        Try
            Cursor = Cursors.WaitCursor
            SaveData(Nothing)
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sets _SaveClose before saving so that SaveData does not reload the grid and the closing
    ''' handler does not prompt. A failed save clears the flag and keeps the form open with its
    ''' edits.
    ''' </summary>
    Private Sub tsmSaveClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSaveClose.Click, tsmSaveClose.Click
        If Cursor = Cursors.WaitCursor Then Exit Sub
        'Set the wait cursor
        Try
            Cursor = Cursors.WaitCursor
            _SaveClose = True
            If Not SaveData(Nothing) Then
                _SaveClose = False
                Exit Sub
            End If
            MessageBox.Show("Save succeeded", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information,
                            MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            ' Close runs DataForm_FormClosing, which skips the prompt while _SaveClose is still
            ' True and only saves the layout settings.
            Me.Close()
        Catch ex As Exception
        Finally
            Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Asks EmployeeLoader to rearrange the open data forms; no Handles clause ties it to a control
    ''' in this class.
    ''' </summary>
    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmployeeLoader.RearrangeDataForms()

    End Sub

#End Region

#Region "Data Functions and Validations "

    ''' <summary>
    ''' Performs no checks and always returns True; the status text is set and immediately cleared.
    ''' The row checks are in VerifyData, which SaveData calls.
    ''' </summary>
    Public Function ValidateData(data As Object) As Boolean
        DisplayStatus("Validating ...")
        DisplayStatus("")
        Return True
    End Function
    ''' <summary>
    ''' Returns True only after every deleted, modified and added row has been accepted by the
    ''' server. The passes run in that order over the whole table, and each record is built from
    ''' scratch with the nine misc flags blank. A server failure shows DBError and returns False at
    ''' once. Nothing here calls AcceptChanges, so after a failure the rows keep their pending
    ''' states.
    ''' </summary>
    Public Function SaveData(data As Object) As Boolean
        Dim Result As Boolean

        DisplayStatus("")
        'force validation
        'BOtchery Required to Properly Force Save
        Try

            ' Commits the cell being edited so that its value is in the DataTable before the row
            ' states are read.
            grdMain.EndEdit()

            modGlobal.DataTableForceChangedRowsToUpdate(_holdSCTypeData.MasterfileData)

        Catch ex As Exception

        End Try

        'And do not allow save in case of error
        If Not VerifyData() Then
            ' Result was never assigned, so this returns False; VerifyData has already shown the
            ' reason.
            Return Result
        End If

        'Get data and build UPDATE/ADD/DELETE records - saving each one and checking
        '   results from stored procedures
        Try

            For Each mDataRow As DataRow In _holdSCTypeData.MasterfileData.Rows

                If mDataRow.RowState = DataRowState.Deleted Then
                    ' Deleted rows expose only their Original version, so every field is read from
                    ' it; the key sent is the OriginalType loaded from the server.
                    Dim MasterRecord As New Databases.RETSYS.M_PERS_SC_TYPE 'Must clear all values in update records
                    MasterRecord.PsctType = mDataRow("OriginalType", DataRowVersion.Original).ToString
                    MasterRecord.PsctDesc = mDataRow("Description", DataRowVersion.Original).ToString.Trim
                    MasterRecord.PsctAbbr = mDataRow("Abbrev", DataRowVersion.Original).ToString.Trim
                    MasterRecord.PsctCategory = mDataRow("Category", DataRowVersion.Original).ToString
                    MasterRecord.PsctTypeActual = mDataRow("TypeActual", DataRowVersion.Original).ToString
                    MasterRecord.PsctUseFlag = mDataRow("UseFlag", DataRowVersion.Original).ToString
                    MasterRecord.PsctMiscFlag02 = ""
                    MasterRecord.PsctMiscFlag03 = ""
                    MasterRecord.PsctMiscFlag04 = ""
                    MasterRecord.PsctMiscFlag05 = ""
                    MasterRecord.PsctMiscFlag06 = ""
                    MasterRecord.PsctMiscFlag07 = ""
                    MasterRecord.PsctMiscFlag08 = ""
                    MasterRecord.PsctMiscFlag09 = ""
                    MasterRecord.PsctMiscFlag10 = ""
                    _holdSCTypeData.RecordToUpdate = MasterRecord

                    ' Every deletion is sent before any update or addition.
                    If Not GlobalServerCalls.DeleteSCTypeMasterfile(_holdSCTypeData) Then
                        MsgBox(_holdSCTypeData.DBError)
                        Return False
                    End If

                End If

            Next

            For Each mDataRow As DataRow In _holdSCTypeData.MasterfileData.Rows

                If mDataRow.RowState = DataRowState.Modified Then
                    'Saving a Modified Record
                    Dim MasterRecord As New Databases.RETSYS.M_PERS_SC_TYPE 'Must clear all values in update records
                    ' Updates are keyed by the OriginalType loaded from the server, while the
                    ' other fields take the edited Current values. Type itself is not sent, and
                    ' the editing handler keeps it read-only for loaded rows.
                    MasterRecord.PsctType = mDataRow("OriginalType", DataRowVersion.Original).ToString
                    MasterRecord.PsctDesc = mDataRow("Description", DataRowVersion.Current).ToString.Trim
                    MasterRecord.PsctAbbr = mDataRow("Abbrev", DataRowVersion.Current).ToString.Trim
                    MasterRecord.PsctCategory = mDataRow("Category", DataRowVersion.Current).ToString
                    MasterRecord.PsctTypeActual = mDataRow("TypeActual", DataRowVersion.Current).ToString
                    MasterRecord.PsctUseFlag = mDataRow("UseFlag", DataRowVersion.Current).ToString
                    MasterRecord.PsctMiscFlag02 = ""
                    MasterRecord.PsctMiscFlag03 = ""
                    MasterRecord.PsctMiscFlag04 = ""
                    MasterRecord.PsctMiscFlag05 = ""
                    MasterRecord.PsctMiscFlag06 = ""
                    MasterRecord.PsctMiscFlag07 = ""
                    MasterRecord.PsctMiscFlag08 = ""
                    MasterRecord.PsctMiscFlag09 = ""
                    MasterRecord.PsctMiscFlag10 = ""
                    _holdSCTypeData.RecordToUpdate = MasterRecord

                    If Not GlobalServerCalls.UpdateSCTypeMasterfile(_holdSCTypeData) Then
                        MsgBox(_holdSCTypeData.DBError)
                        Return False
                    End If

                End If

            Next

            For Each mDataRow As DataRow In _holdSCTypeData.MasterfileData.Rows

                If mDataRow.RowState = DataRowState.Added Then
                    Dim MasterRecord As New Databases.RETSYS.M_PERS_SC_TYPE 'Must clear all values in update records
                    ' Added rows have no Original version, so the key comes from the Type the user
                    ' typed. These records go through the same UpdateSCTypeMasterfile call as
                    ' modified rows.
                    MasterRecord.PsctType = mDataRow("Type", DataRowVersion.Current).ToString
                    MasterRecord.PsctDesc = mDataRow("Description", DataRowVersion.Current).ToString.Trim
                    MasterRecord.PsctAbbr = mDataRow("Abbrev", DataRowVersion.Current).ToString.Trim
                    MasterRecord.PsctCategory = mDataRow("Category", DataRowVersion.Current).ToString
                    MasterRecord.PsctTypeActual = mDataRow("TypeActual", DataRowVersion.Current).ToString
                    MasterRecord.PsctUseFlag = mDataRow("UseFlag", DataRowVersion.Current).ToString
                    MasterRecord.PsctMiscFlag02 = ""
                    MasterRecord.PsctMiscFlag03 = ""
                    MasterRecord.PsctMiscFlag04 = ""
                    MasterRecord.PsctMiscFlag05 = ""
                    MasterRecord.PsctMiscFlag06 = ""
                    MasterRecord.PsctMiscFlag07 = ""
                    MasterRecord.PsctMiscFlag08 = ""
                    MasterRecord.PsctMiscFlag09 = ""
                    MasterRecord.PsctMiscFlag10 = ""
                    _holdSCTypeData.RecordToUpdate = MasterRecord
                    If Not GlobalServerCalls.UpdateSCTypeMasterfile(_holdSCTypeData) Then
                        MsgBox(_holdSCTypeData.DBError)
                        Return False
                    End If

                End If

            Next

        Catch ex As Exception
            ' An exception part-way through shows its message and returns False, the same as a
            ' server failure.
            MsgBox(ex.Message)
            Return False
        End Try

        ' A plain save reloads the table from the server, which clears _IsDirty and the row
        ' states. Save and Close skips the reload because the form is about to close.
        If Not _SaveClose Then DisplayData()

        Return True

    End Function

    ''' <summary>
    ''' Checks every non-deleted row against all the others in a nested loop, and stops at the first
    ''' problem with a message box and False. A row fails if Type and Type Actual are equal after
    ''' trimming, if another row has the same Type, or if its non-blank Type Actual matches no other
    ''' row's trimmed Type. An exception in the loop leaves the function without a Return, so it
    ''' yields False.
    ''' </summary>
    Public Function VerifyData() As Boolean
        Dim MyError As Exception
        Dim tempWorkingNO As String
        Dim tempTypeActual As String
        Dim CodeLineSearch As String
        Dim SeqNo As String
        Dim TypeFound As Boolean = False

        Try
            'Go through each row and check all the fields first
            For Each mDataRow As DataRow In _holdSCTypeData.MasterfileData.Rows
                If mDataRow.RowState <> DataRowState.Deleted Then

                    'Verify TypeActual - must be null, or a valid SC Type value
                    tempTypeActual = mDataRow("TypeActual", DataRowVersion.Current).ToString.Trim
                    tempWorkingNO = mDataRow("Type", DataRowVersion.Current).ToString.Trim
                    ' The comparison is trimmed, so a row with both fields blank also fails here,
                    ' for example a line that was added and left empty.
                    If tempTypeActual = tempWorkingNO Then
                        MsgBox("The Type and the Type Actual field cannot be the same.")
                        Return False
                    End If

                    CodeLineSearch = mDataRow("Type", DataRowVersion.Current).ToString
                    SeqNo = mDataRow("SeqNo", DataRowVersion.Current).ToString
                    ' A blank Type Actual needs no match, so TypeFound starts True for it; a
                    ' non-blank one must be found in the inner loop.
                    TypeFound = (tempTypeActual = "")
                    For Each mDataRow2 As DataRow In _holdSCTypeData.MasterfileData.Rows

                        If mDataRow2.RowState <> DataRowState.Deleted Then
                            ' Rows are told apart by SeqNo, so a row is never compared with
                            ' itself.
                            If mDataRow2("SeqNo", DataRowVersion.Current).ToString <> SeqNo Then


                                ' Compares the untrimmed Type text of the two rows; for example,
                                ' two rows both typed AB collide, and the first such pair ends the
                                ' check.
                                If CodeLineSearch = mDataRow2("Type", DataRowVersion.Current).ToString Then
                                    MsgBox("You cannot have multiple types that are the same.")
                                    Return False
                                Else
                                    If tempTypeActual.Trim <> "" Then
                                        ' Example: row one has Type AB, and row two has Type CD
                                        ' with Type Actual AB. While row two is checked, the inner
                                        ' loop reaches row one, AB equals AB, and TypeFound
                                        ' becomes True.
                                        If mDataRow("TypeActual", DataRowVersion.Current).ToString.Trim = mDataRow2("Type", DataRowVersion.Current).ToString.Trim Then
                                            TypeFound = True
                                        End If
                                    Else
                                        TypeFound = True
                                    End If
                                End If

                            End If
                        End If

                    Next
                    If Not TypeFound Then
                        MsgBox("The Actual Type has to be a valid SC Type.")
                        Return False
                    End If
                End If

            Next

            Return True
        Catch MyError

        End Try
    End Function

    ''' <summary>
    ''' Stores the caller, then closes, which runs DataForm_FormClosing with its save prompt.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub
    ''' <summary>
    ''' Does nothing until the status strips exist, so Mode can be set before the form loads; the
    ''' load then writes Change to that panel.
    ''' </summary>
    Public Sub DisplayMode()
        If _SSManager IsNot Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If
    End Sub

    ''' <summary>
    ''' Builds the eleven columns by hand, since AutoGenerateColumns is off, and binds each one by
    ''' DataPropertyName to the same-named column of MasterfileData. The audit columns are
    ''' read-only, and SeqNo and OriginalType are hidden keys. Sorting is disabled on every column,
    ''' which keeps a freshly added row at the bottom, where the add handler looks for it.
    ''' </summary>
    Private Sub FormatMainGrid()
        With grdMain
            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = True
            .GridFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            .HeaderFont = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            .Columns.Add(_TypeCol)
            .Columns(CTypeCol).Name = "Type"
            .Columns(CTypeCol).HeaderText = "Type"
            .Columns("Type").Width = 50
            .Columns("Type").ReadOnly = False
            .Columns("Type").Visible = True
            .Columns("Type").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Type").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Type").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Type").DataPropertyName = "Type"

            .Columns.Add(_DescriptionCol)
            .Columns(CDescription).Name = "Description"
            .Columns(CDescription).HeaderText = "Description"
            .Columns("Description").Width = 300
            .Columns("Description").ReadOnly = False
            .Columns("Description").Visible = True
            .Columns("Description").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Description").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Description").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Description").DataPropertyName = "Description"

            .Columns.Add(_AbbrevCol)
            .Columns(CAbbrev).Name = "Abbrev"
            .Columns(CAbbrev).HeaderText = "Abbreviation"
            .Columns("Abbrev").Width = 130
            .Columns("Abbrev").ReadOnly = False
            .Columns("Abbrev").Visible = True
            .Columns("Abbrev").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Abbrev").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Abbrev").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Abbrev").DataPropertyName = "Abbrev"

            .Columns.Add(_CategoryCol)
            .Columns(CCategory).Name = "Category"
            .Columns(CCategory).HeaderText = "Cat"
            .Columns("Category").Width = 60
            .Columns("Category").ReadOnly = False
            .Columns("Category").Visible = True
            .Columns("Category").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Category").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Category").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Category").DataPropertyName = "Category"

            .Columns.Add(_TypeActualCol)
            .Columns(CTypeActual).Name = "TypeActual"
            .Columns(CTypeActual).HeaderText = "Type Actual"
            .Columns("TypeActual").Width = 55
            .Columns("TypeActual").ReadOnly = False
            .Columns("TypeActual").Visible = True
            .Columns("TypeActual").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("TypeActual").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("TypeActual").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("TypeActual").DataPropertyName = "TypeActual"

            .Columns.Add(_UseFlagCol)
            .Columns(CUseFlag).Name = "UseFlag"
            .Columns(CUseFlag).HeaderText = "Use Flag"
            .Columns("UseFlag").Width = 115
            .Columns("UseFlag").ReadOnly = False
            .Columns("UseFlag").Visible = True
            .Columns("UseFlag").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("UseFlag").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("UseFlag").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("UseFlag").DataPropertyName = "UseFlag"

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

            'REAPPLY SAVED GRID SETTINGS
            'LOAD GRID VISUAL CHOICES
            TELTANORNetBase.SaveCustomSettings.LoadGridSettings(grdMain, True, True, False, "frmMFSCTypeGrid")

        End With

    End Sub
    ''' <summary>
    ''' Fills the two combo columns. Use Flag gets a fixed list of blank, B, C, P and X. Category
    ''' gets a blank entry followed by one entry per row of the SC category masterfile, shown as
    ''' code and description. Both lists use Key as the stored value, so cell values are matched
    ''' against Key.
    ''' </summary>
    Private Sub LoadDropdowns()

        'USEFLAG
        Dim tempTable As New DataTable
        Dim tempRow As DataRow

        Dim MyError As Exception

        With tempTable
            .Clear()
            .Columns.Add("Key", Type.GetType("System.String"))
            .Columns.Add("Description", Type.GetType("System.String"))

            tempRow = .NewRow
            ' The blank first entry gives rows with an empty Use Flag, such as newly added lines,
            ' a matching choice.
            tempRow("Key") = ""
            tempRow("Description") = ""
            .Rows.Add(tempRow)

            tempRow = .NewRow
            tempRow("Key") = "B"
            tempRow("Description") = "B - Both"
            .Rows.Add(tempRow)

            tempRow = .NewRow
            tempRow("Key") = "C"
            tempRow("Description") = "C - Classic"
            .Rows.Add(tempRow)

            tempRow = .NewRow
            tempRow("Key") = "P"
            tempRow("Description") = "P - PEPRA"
            .Rows.Add(tempRow)

            tempRow = .NewRow
            tempRow("Key") = "X"
            tempRow("Description") = "X - Exclude"
            .Rows.Add(tempRow)

        End With

        With _UseFlagCol
            .DataSource = tempTable
            .ValueMember = "Key"
            .DisplayMember = "Description"
            .DropDownWidth = 100
        End With

        Try
            'CATEGORY
            Dim tempTable2 As New DataTable
            Dim tempRow2 As DataRow
            With tempTable2
                .Clear()
                .Columns.Add("Key", Type.GetType("System.String"))
                .Columns.Add("Description", Type.GetType("System.String"))

                tempRow2 = .NewRow
                tempRow2("Key") = ""
                tempRow2("Description") = ""
                .Rows.Add(tempRow2)
            End With

            Try
                Dim SCCATData As New GlobalServerCalls.SCCatData
                ' If the category fetch fails or throws, the list keeps only the blank entry; a
                ' bad source row is skipped on its own, without stopping the loop.
                If GlobalServerCalls.GetSCCatMasterfile(SCCATData) Then
                    For Each mRow As DataRow In SCCATData.MasterfileData.Rows
                        Try

                            tempRow2 = tempTable2.NewRow
                            tempRow2("Key") = mRow("Category").ToString
                            tempRow2("Description") = mRow("Category").ToString & " - " & mRow("Description").ToString
                            tempTable2.Rows.Add(tempRow2)

                        Catch MyError

                        End Try
                    Next
                End If
            Catch ex As Exception
            End Try

            With _CategoryCol
                .DataSource = tempTable2
                .ValueMember = "Key"
                .DisplayMember = "Description"
                .DropDownWidth = 350
            End With
        Catch
        End Try

    End Sub
    ''' <summary>
    ''' Discards any pending edits by fetching a fresh SCTypeData from the server and binding its
    ''' table to the grid through a new BindingSource; the grid binding is replaced only when the
    ''' fetch succeeds. _InitialLoad is raised meanwhile so the rebinding does not count as editing,
    ''' and the dirty flag is cleared either way.
    ''' </summary>
    Public Sub DisplayData()
        _InitialLoad = True

        _holdSCTypeData = New GlobalServerCalls.SCTypeData

        If GlobalServerCalls.GetSCTypeMasterfile(_holdSCTypeData) Then
            Dim rtbs As New BindingSource
            rtbs = New BindingSource
            rtbs.DataSource = _holdSCTypeData.MasterfileData
            grdMain.DataSource = rtbs
        End If

        _IsDirty = False

        EnableDisableFields()
        _InitialLoad = False
    End Sub

    ''' <summary>
    ''' Writes to the status log when STATUSLogging is on, then to the status strip if it exists.
    ''' Each step has its own Try, so a logging failure does not stop the on-screen message.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(message, Me.Name)
            End If
        Catch ex As Exception
        End Try
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Caption text: the link node's description, trimmed, or the default when no node is set.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Description = _DEFAULTDESC
        Else
            Description = Trim(_MyLinkNode.Description)
        End If

    End Function

#End Region

#Region "Tool Bar"


    ''' <summary>
    ''' All four save controls, toolbar and menu alike, follow the single dirty flag.
    ''' </summary>
    Private Sub EnableDisableFields()
        'View Mode, Add Mode, Change Mode
        If IsDirty() Then
            tsbSave.Enabled = True
            tsbSaveClose.Enabled = True
            tsmSave.Enabled = True
            tsmSaveClose.Enabled = True
        Else
            tsbSave.Enabled = False
            tsbSaveClose.Enabled = False
            tsmSave.Enabled = False
            tsmSaveClose.Enabled = False
        End If

    End Sub

    Private Function IsDirty() As Boolean
        Return _IsDirty
    End Function

    ''' <summary>
    ''' Called from tsmPrint_Click under its cursor guard and passes this form to the shared
    ''' printer.
    ''' </summary>
    Private Sub PrintForm()
        TELTANORNetBase.TELTANORFormPrinter.PrintForm(Me, True, True)

    End Sub

    ''' <summary>
    ''' Sets the form icon and the image and tooltip of each toolbar and menu command from the
    ''' shared icon store. The toolbar tooltips show users the shortcut key for each command.
    ''' </summary>
    Private Sub SetupIcons()

        Me.Icon = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")

        tsmSave.ToolTipText = "Save"
        tsmSave.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        tsmSaveClose.ToolTipText = "Save and Close"
        tsmSaveClose.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap

        tsmPrint.ToolTipText = "Print this Form"
        tsmPrint.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap

        tsmClose.ToolTipText = "Close this Form"
        tsmClose.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbSave.ToolTipText = "Save [F9]"
        tsbSave.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap

        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap

        tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        tsbSaveClose.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap

        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap


        tsbAddLine.ToolTipText = "Add Line [F6]"
        tsbAddLine.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap

        tsmAddLine.ToolTipText = "Add Line"
        tsmAddLine.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap

        tsbDeleteLine.ToolTipText = "Delete Line [F7]"
        tsbDeleteLine.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        tsmDeleteLine.ToolTipText = "Delete Line"
        tsmDeleteLine.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap

        mnuGridOutput.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap
        tsbGridOutput.ToolTipText = "Grid Output - Shift + F11 "
        tsbGridOutput.Image = TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap

    End Sub

#End Region

End Class
