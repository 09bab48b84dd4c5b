' Maintains one district's map rows, where each row ties a map type (BC, DMSC or PT) to a rep
' type, and PT or BC rows also carry a pay type or a bonus code. On load the form builds its
' status strips, fills both district pickers and the grid's combo lists, and then DisplayData
' fetches the chosen district's rows into _holdSCMapData and binds that DataTable to grdMain. Grid
' edits, Add Line and Delete Line change that table in place and set _IsDirty, and
' EnableDisableFields mirrors that flag onto the save buttons. SaveData checks the rows with
' VerifyData, then sends deletions, modifications and additions to the server one record at a
' time, and reloads the grid unless the form is closing. The _InitialLoad and _SettingDropdown
' flags make event handlers return early while the code itself is changing the grid or the
' pickers.
Option Explicit On
Option Strict On

Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.GUI

Imports SolteZa.GlobalServerCalls

Public Class frmMFSCMap
    ''' <summary>
    ''' Only the Mode setter writes this, after it has forced any non-read-only mode to read-only
    ''' for link nodes whose SecurityFlag is not "W".
    ''' </summary>
    Private _MyMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String
    Private _HatchColor As System.Drawing.Color
    ''' <summary>
    ''' Set by CloseForm just before Me.Close, so it holds whatever object asked for the close.
    ''' </summary>
    Private _CloseCaller As Object
    Private _IsSaved As Boolean     'Indicates that the data has finished saving.
    Private _IsDirty As Boolean = False     'Indicates that there have been changes to the data since the last Save().
    ''' <summary>
    ''' True only during Save and Close. While it is set, FormClosing skips the unsaved-changes
    ''' prompt and SaveData skips the reload. It is reset to False when the save fails, so a later
    ''' close prompts again.
    ''' </summary>
    Private _SaveClose As Boolean
    ''' <summary>
    ''' Built in SetUpStatusStrips. DisplayStatus and DisplayMode do nothing while it is still
    ''' Nothing.
    ''' </summary>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' While True, the grid's Dirty, EditingControlShowing and combo-commit handlers and the picker
    ''' reload paths return early. Load sets it, Shown clears it, and add, save and district
    ''' switches set it briefly around changes the code makes itself.
    ''' </summary>
    Private _InitialLoad As Boolean = True
    Private _IsSearching As Boolean     'Indicates that the screen is currently searching and executing 
    Private _IsProcessing As Boolean    'Indicates that the screen is currently processing a request

    Private _MyLinkNode As LinkNode           'The LinkNode associated with this form from the Workspace
    ''' <summary>
    ''' Shared, so the Ctrl+H highlight toggle is one state for every open instance of this form,
    ''' not one per window.
    ''' </summary>
    Private Shared _PinkON As Boolean
    Private _DEFAULTDESC As String = "PERS SC Map"
    ''' <summary>
    ''' Replaced by a new instance on every DisplayData. Its MasterfileData is the table bound to
    ''' the grid, so each row's RowState records the changes made since the last load, and SaveData
    ''' reads those states.
    ''' </summary>
    Private _holdSCMapData As GlobalServerCalls.SCMapData
    ''' <summary>
    ''' The column objects are created once with the form. FormatMainGrid adds them in the order the
    ''' index constants below assume. LoadDropdowns and LoadDistrictDropDowns give the combo columns
    ''' their lists.
    ''' </summary>
    Private _DistrictCol As New TELTANORSystem.GUI.Controls.TELTANORTextBoxColumn
    Private _MapTypeCol As New System.Windows.Forms.DataGridViewComboBoxColumn()
    Private _PayTypeCol As New System.Windows.Forms.DataGridViewComboBoxColumn()
    Private _BonusCodeCol As New System.Windows.Forms.DataGridViewComboBoxColumn()
    Private _RepTypeCol As New System.Windows.Forms.DataGridViewComboBoxColumn()

    Private _AuditIDCol As New TELTANORSystem.GUI.Controls.TELTANORTextBoxColumn
    Private _AuditDateCol As New TELTANORSystem.GUI.Controls.TELTANORTextBoxColumn
    Private _AuditTimeCol As New TELTANORSystem.GUI.Controls.TELTANORTextBoxColumn
    Private _SeqNoCol As New TELTANORSystem.GUI.Controls.TELTANORTextBoxColumn
    Private _OriginalTypeCol As New TELTANORSystem.GUI.Controls.TELTANORTextBoxColumn
    Private _OriginalValueCol As New TELTANORSystem.GUI.Controls.TELTANORTextBoxColumn

    ''' <summary>
    ''' The district text that DisplayData last loaded. New rows are stamped with it, and the
    ''' district picker is put back to it when a switch is cancelled or the save fails.
    ''' </summary>
    Private _CurrentDistrict As String = ""
    ''' <summary>
    ''' Set just before the code writes qcboDistricts.Text back. The SelectedIndexChanged that this
    ''' raises then returns at once instead of prompting again, and the Finally in each picker
    ''' handler clears the flag.
    ''' </summary>
    Private _SettingDropdown As Boolean = False

    ''' <summary>
    ''' These indexes must match the order of Columns.Add in FormatMainGrid. The combo checks and
    ''' GetCellValue(CSeqNo, ...) depend on them. A user dragging columns only changes DisplayIndex,
    ''' so the indexes stay valid.
    ''' </summary>
    Private Const CDistrict As Int32 = 0
    Private Const CMapType As Int32 = 1
    Private Const CPayType As Int32 = 2
    Private Const CBonusCode As Int32 = 3
    Private Const CRepType As Int32 = 4
    Private Const CAuditID As Int32 = 5
    Private Const CAuditDate As Int32 = 6
    Private Const CAuditTime As Int32 = 7
    Private Const CSeqNo As Int32 = 8
    Private Const COriginalType As Int32 = 9
    Private Const COriginalValue As Int32 = 10


    ''' <summary>
    ''' Only builds the designer controls. Data, columns and lists are loaded in the Load handler.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Must be set before Mode is assigned a writable mode, because the Mode setter reads its
    ''' SecurityFlag. Description falls back to the default text when it is Nothing.
    ''' </summary>
    Public Property MyLinkNode() As LinkNode
        Get
            Return _MyLinkNode
        End Get
        Set(ByVal value As LinkNode)
            _MyLinkNode = value
        End Set
    End Property

    ''' <summary>
    ''' Unless Save and Close has already saved, this asks about unsaved edits. Cancel, or Yes
    ''' followed by a failed save, keeps the form open. On every path that lets the close go ahead,
    ''' window and grid layout are stored under the "frmMFSCMapGrid" key, which FormatMainGrid reads
    ''' back.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim results As DialogResult
        If Not _SaveClose Then
            If IsDirty() Then
                results = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", _
                                "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                                0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                ' Cancel aborts the close. No falls through and lets the edits be discarded with
                ' the form.
                If (results = DialogResult.Cancel) Then
                    e.Cancel = True
                    Exit Sub
                End If
                If (results = DialogResult.Yes) Then
                    ' SaveData returns False when verification or a server call fails, so the form
                    ' stays open with the edits still in the grid.
                    If Not SaveData(Nothing) Then
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' The settings are written only after the dirty check, so a cancelled close never stores
        ' them.
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.SaveFormSettings(CType(Me, Form), "")
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.SaveGridSettings(grdMain, _
                True, True, True, "frmMFSCMapGrid")
    End Sub

    ''' <summary>
    ''' Order matters here. The status strips must exist before DisplayStatus or DisplayMode can
    ''' show anything. The pickers must be filled before DisplayData and LoadDistrictDropDowns read
    ''' their text. The columns must be added before LoadDropdowns sets their data sources.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _InitialLoad = True
        SetupIcons()
        SetUpStatusStrips()
        ' If filling a picker raises SelectedIndexChanged, _InitialLoad is already True, so the
        ' handler only updates the name labels and does not reload the data.
        LoadDistrictDropdown(qcboDistricts, False, True)
        LoadDistrictDropdown(qcboBCDistricts, False, False)
        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.LoadFormSettings(CType(Me, Form), 609, 558, "")
        grdMain.FileSaveLocation = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        FormatMainGrid()
        LoadDropdowns()
        LoadDistrictDropDowns()

        DisplayData()
    End Sub

    ''' <summary>
    ''' Rebuilds the caption on every paint from Description and the district string. Errors are
    ''' swallowed so that painting never throws.
    ''' </summary>
    Private Sub frmMFSCMap_Paint(sender As Object, e As Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try
            CoreRoutines.SetupFormCaption(CType(Me, Form), Description, GetDistrictString, "TELTANOR/OASIS")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' _InitialLoad is cleared only once the form is first shown, so events raised while the grid
    ''' is being bound during load neither mark the data dirty nor trigger reloads.
    ''' </summary>
    Private Sub DataForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Activate()
        _InitialLoad = False
    End Sub

    ''' <summary>
    ''' After the manager builds its strips, the upper strip is rebuilt so that it holds only the
    ''' message, progress and data-access-mode panels, in that order. The extra label D is styled
    ''' but then removed by Clear.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(CType(Me, Form))
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode.TELTANOR, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE.UpdateMode)
        Try
            Dim A As ToolStripItem = _SSManager.MessagePanel
            Dim B As ToolStripItem = _SSManager.ProgressbarPanel
            Dim C As ToolStripItem = _SSManager.DataAccessModePanel
            Dim D As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            ' If the added item is not a status label, TryCast gives Nothing and the next line
            ' throws. The Catch then skips the rest of the block, including the rebuild of the
            ' upper strip.
            Dim S As ToolStripStatusLabel = TryCast(D, ToolStripStatusLabel)
            S.BorderSides = ToolStripStatusLabelBorderSides.All
            S.BorderStyle = Border3DStyle.SunkenInner
            D.DisplayStyle = ToolStripItemDisplayStyle.Text
            D.Name = "EmployeePanel"
            D.AutoSize = True
            D.Font = New Font("Tahoma", 8.25!, FontStyle.Bold)
            D.Text = "Employee Name"
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(A)
            _SSManager.UpperStatusStrip.Items.Add(B)
            _SSManager.UpperStatusStrip.Items.Add(C)
        Catch ex As Exception
        End Try

        ' This initial text stays until Mode is set, when DisplayMode replaces it.
        _SSManager.DataAccessModePanel.Text = "Change"

        ' The progress panel starts hidden in marquee style. Minimum, Maximum and Step have no
        ' visible effect while the style is Marquee.
        tspProgress = _SSManager.ProgressbarPanel
        With tspProgress
            .Visible = False
            .ForeColor = System.Drawing.Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250
            .Style = ProgressBarStyle.Marquee
        End With
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
    End Sub
    ''' <summary>
    ''' Any requested mode other than ReadOnlyMode becomes ReadOnlyMode unless the link node's
    ''' SecurityFlag is exactly "W". The setter then refreshes the status panel through DisplayMode.
    ''' Setting a writable mode while _MyLinkNode is Nothing throws a NullReferenceException.
    ''' </summary>
    Public Property Mode() As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal value As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
            If Not value = TELTANOREnumerations.DATA_FORM_MODE.ReadOnlyMode Then
                If Not _MyLinkNode.SecurityFlag = "W" Then
                    value = TELTANOREnumerations.DATA_FORM_MODE.ReadOnlyMode
                End If
            End If
            _MyMode = value
            DisplayMode()
        End Set
    End Property

    ''' <summary>
    ''' A district switch discards the current table, so pending edits are offered for saving first.
    ''' Cancel, or a failed save, writes _CurrentDistrict back into the picker under
    ''' _SettingDropdown and stops. Otherwise the name label is updated, and outside loading both
    ''' the bonus-code list and the grid are reloaded for the new district.
    ''' </summary>
    Private Sub qcbDistricts_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles qcboDistricts.SelectedIndexChanged
        Dim results As DialogResult
        Try
            If _SettingDropdown Then
                Exit Sub
            End If
            If IsDirty() Then
                results = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", _
                                "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, _
                                MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                                0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                ' Cancel puts the previous district back. The flag makes the SelectedIndexChanged
                ' raised by that write return at once.
                If (results = DialogResult.Cancel) Then
                    _SettingDropdown = True
                    qcboDistricts.Text = _CurrentDistrict
                    Exit Sub
                End If
                ' Choosing No falls through, and DisplayData below replaces the table, dropping
                ' the edits.
                If (results = DialogResult.Yes) Then
                    If Not SaveData(Nothing) Then
                        _SettingDropdown = True
                        qcboDistricts.Text = _CurrentDistrict
                        Exit Sub
                    End If
                End If
            End If
            qlDiName.Text = ""
            ' For district "00" the BC district picker is shown. LoadDistrictDropDowns pads "00"
            ' to "000" and then takes the bonus-code district from that picker instead.
            If qcboDistricts.Text = "00" Then
                qlDiName.Text = "Global Access"

                qlBCDiName.Visible = True
                qcboBCDistricts.Visible = True
                lblBCDistrict.Visible = True
            Else
                qlDiName.Text = GetDistrictName(qcboDistricts.Text)
                qlBCDiName.Visible = False
                qcboBCDistricts.Visible = False
                lblBCDistrict.Visible = False
            End If

            'Are we initializing
            If _InitialLoad Then Exit Sub
            ' Held True around the reload so that rebinding the grid and rebuilding the combo list
            ' do not fire the dirty or editing handlers.
            _InitialLoad = True
            LoadDistrictDropDowns()
            DisplayData()
            _InitialLoad = False
        Catch ex As Exception
        Finally
            ' Runs on every exit, including the restore path, so the next real selection is
            ' handled normally.
            _SettingDropdown = False
        End Try
    End Sub

    ''' <summary>
    ''' Changes only the bonus-code list, not the grid rows. The rows still belong to the district
    ''' in qcboDistricts, but LoadDistrictDropDowns now filters bonus codes by this picker's
    ''' district.
    ''' </summary>
    Private Sub qcboBCDistricts_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles qcboBCDistricts.SelectedIndexChanged

        Try
            If _SettingDropdown Then
                Exit Sub
            End If

            qlBCDiName.Text = ""
            qlBCDiName.Text = modGlobal.GetDistrictName(qcboBCDistricts.Text)

            'Are we initializing
            If _InitialLoad Then Exit Sub
            _InitialLoad = True
            LoadDistrictDropDowns()
            _InitialLoad = False
        Catch ex As Exception
        Finally
            _SettingDropdown = False
        End Try
    End Sub

    ''' <summary>
    ''' Appends a row stamped with _CurrentDistrict and the next sequence number, with every other
    ''' field blank. Its RowState is Added, so the third pass of SaveData sends it. Map Type and Rep
    ''' Type start blank, so VerifyData rejects the row until the user picks both.
    ''' </summary>
    Private Sub tsbAddLine_Click(sender As Object, e As EventArgs) Handles tsbAddLine.Click, tsmAddLine.Click
        Try
            Try
                ' Set so the grid events raised by adding the row and moving to it skip their
                ' handlers.
                _InitialLoad = True
                Dim nr As DataRow = _holdSCMapData.MasterfileData.NewRow
                nr("District") = _CurrentDistrict
                nr("MapType") = ""
                nr("PayType") = ""
                nr("BonusCode") = ""
                nr("RepType") = ""

                nr("AuditID") = ""
                nr("AuditDate") = ""
                nr("AuditTime") = ""
                ' SeqNo is the value Delete Line matches on to find this row in the table.
                nr("SeqNo") = _holdSCMapData.GetNextSeqNum()
                nr("OriginalType") = ""
                nr("OriginalValue") = ""
                _holdSCMapData.MasterfileData.Rows.Add(nr)
                grdMain.GoToRow(grdMain.RowCount - 1)
                _IsDirty = True
                EnableDisableFields()


            Catch ex As Exception

            End Try
            ' Cleared outside the inner Try, so the flag is reset even when the add fails.
            _InitialLoad = False
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Reads the hidden SeqNo of the current grid row, then marks the first live table row with
    ''' that SeqNo as Deleted. The bound view then drops it. A row that was added and not yet saved
    ''' is removed from the table outright by DataRow.Delete, so SaveData never sends it.
    ''' </summary>
    Private Sub tsbDeleteLine_Click(sender As Object, e As EventArgs) Handles tsbDeleteLine.Click, tsmDeleteLine.Click
        Dim TmpSeqNo As String

        Try
            If grdMain.RowCount < 1 Then
                Exit Sub
            End If
            If MsgBox("Are you sure you want to delete the selected row from the grid?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                TmpSeqNo = ""
                Try
                    ' If the cell cannot be read, TmpSeqNo stays "" and the loop below only
                    ' deletes a row whose SeqNo text is also empty.
                    TmpSeqNo = grdMain.GetCellValue(CSeqNo, grdMain.GetCurrentRow).ToString
                Catch ex As Exception
                End Try
                For Each dr As DataRow In _holdSCMapData.MasterfileData.Rows
                    Try
                        ' Rows that are already deleted are skipped, because reading their Current
                        ' version throws.
                        If dr.RowState = DataRowState.Deleted Then
                            Continue For
                        End If
                        If dr("SeqNo", DataRowVersion.Current).ToString = TmpSeqNo Then
                            dr.Delete()
                            Exit For
                        End If
                    Catch ex As Exception
                    End Try
                Next
                ' Marked dirty even when no row matched.
                _IsDirty = True
                EnableDisableFields()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' For the four combo columns, forces list-only selection and hooks SelectionChangeCommitted.
    ''' The grid reuses one editing control across cells, so the handler is removed before it is
    ''' added again; otherwise every edit would stack another handler and mark the data dirty once
    ''' per stacked handler.
    ''' </summary>
    Private Sub grdMain_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles grdMain.EditingControlShowing
        Try
            If _InitialLoad Then Exit Sub

            Dim ColIdx As Int32 = grdMain.GetCurrentColumn
            If ColIdx = CMapType OrElse ColIdx = CPayType OrElse ColIdx = CBonusCode OrElse _
               ColIdx = CRepType Then
                ' If the control is not a combo editor, combo is Nothing and the exception is
                ' swallowed by the Catch.
                Dim combo As DataGridViewComboBoxEditingControl = TryCast(e.Control, DataGridViewComboBoxEditingControl)
                combo.DropDownStyle = ComboBoxStyle.DropDownList
                combo.Enabled = True
                RemoveHandler combo.SelectionChangeCommitted, New EventHandler(AddressOf ComboSelectionChangeCommitted)
                AddHandler combo.SelectionChangeCommitted, New EventHandler(AddressOf ComboSelectionChangeCommitted)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Marks the data dirty as soon as the user commits a pick, before the cell leaves edit mode,
    ''' so the save buttons enable right away. It uses the current cell's column because the sender
    ''' is the shared editing control.
    ''' </summary>
    Private Sub ComboSelectionChangeCommitted(ByVal Sender As Object, ByVal e As EventArgs)
        Try
            If _InitialLoad Then Exit Sub

            Dim ColIdx As Int32 = grdMain.CurrentCell.ColumnIndex
            If ColIdx = CMapType OrElse ColIdx = CPayType OrElse ColIdx = CBonusCode OrElse _
               ColIdx = CRepType Then
                _IsDirty = True
                EnableDisableFields()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only refreshes the buttons from _IsDirty and does not set the flag itself. Combo edits
    ''' become dirty through ComboSelectionChangeCommitted, and adds and deletes through their own
    ''' handlers.
    ''' </summary>
    Private Sub grdMain_Dirty(ByVal Reason As String) Handles grdMain.Dirty
        Try
            If _InitialLoad Then Exit Sub
            EnableDisableFields()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+H flips the shared highlight state, then applies or removes the required-field
    ''' highlighting on this form.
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
    ''' The wait cursor doubles as a re-entry guard: a second click while an action is running
    ''' returns at once, and Finally always restores the default cursor.
    ''' </summary>
    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            CloseForm(sender)
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsmPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrint.Click, tsbPrintForm.Click
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            PrintForm()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub mnuGridOutput_Click(sender As Object, e As EventArgs) Handles tsbGridOutput.Click, mnuGridOutput.Click
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            grdMain.OutputGrid()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub tsmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSave.Click, tsbSave.Click
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            SaveData(Nothing)
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' _SaveClose is set before saving so SaveData skips its reload. On success, Me.Close raises
    ''' FormClosing, which then skips the unsaved-changes prompt because the flag is still True.
    ''' </summary>
    Private Sub tsmSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveClose.Click, tsbSaveClose.Click
        If Me.Cursor = Cursors.WaitCursor Then
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            _SaveClose = True

            If Not SaveData(Nothing) Then
                ' Reset on failure so that a later close asks about the unsaved edits again.
                _SaveClose = False
                Exit Sub
            End If
            MessageBox.Show("Save succeeded", _
                            "Save", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, _
                            "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", _
                            0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
            Me.Close()
        Catch ex As Exception

        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler.
    ''' </summary>
    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmployeeLoader.RearrangeDataForms()
    End Sub

    ''' <summary>
    ''' Shows a status message, clears it at once and returns True for any argument. The real row
    ''' checks are in VerifyData, which SaveData calls.
    ''' </summary>
    Public Function ValidateData(ByVal data As Object) As Boolean
        Dim CurrentRecord As String
        Dim CurrentField As String
        Dim OldValue As String
        Dim NewValue As String
        DisplayStatus("Validating ...")
        DisplayStatus("")
        Return True
    End Function

    ''' <summary>
    ''' EndEdit first commits a cell still being edited into the table. Verification then runs, and
    ''' if it fails the function falls through and returns False by default. Three passes follow, in
    ''' this order: Deleted rows, then Modified rows, then Added rows. Each pass sends one
    ''' D_PERS_SC_MAP per row through RecordToUpdate, and the first server failure shows DBError and
    ''' returns False. Calls already made stay done, and the table keeps its row states until the
    ''' next DisplayData.
    ''' </summary>
    Public Function SaveData(ByVal data As Object) As Boolean
        DisplayStatus("")
        Try
            grdMain.EndEdit()
            DataTableForceChangedRowsToUpdate(_holdSCMapData.MasterfileData)
        Catch ex As Exception
        End Try

        If (VerifyData() = True) Then
            Dim dict As Dictionary(Of String, Object)

            Try
                For Each r As DataRow In _holdSCMapData.MasterfileData.Rows
                    Select Case r.RowState
                        Case DataRowState.Deleted
                            ' Deleted rows can be read only through their Original version, so
                            ' every key field comes from the values as they were loaded.
                            Dim dd As New TELTANORSystem.Databases.RETSYS.D_PERS_SC_MAP
                            dd.PscmDiNo = r("District", DataRowVersion.Original).ToString
                            dd.PscmDmkDiNo = dd.PscmDiNo
                            dd.PscmDmvkDiNo = dd.PscmDiNo
                            dd.PscmDmkMapType = r("MapType", DataRowVersion.Original).ToString
                            dd.PscmDmvkMapType = dd.PscmDmkMapType

                            ' The map value depends on the map type: PT sends the pay type, BC
                            ' sends the bonus code, and any other type, such as DMSC, sends "".
                            ' Values are trimmed, so a padded pay-type key such as "AB  " goes out
                            ' as "AB".
                            Select Case dd.PscmDmvkMapType.Trim
                                Case "PT"
                                    dd.PscmDmvkMapValue = r("PayType", DataRowVersion.Original).ToString.Trim
                                Case "BC"
                                    dd.PscmDmvkMapValue = r("BonusCode", DataRowVersion.Original).ToString.Trim
                                Case Else
                                    dd.PscmDmvkMapValue = ""
                            End Select

                            dd.PscmRepType = r("RepType", DataRowVersion.Original).ToString.Trim
                            _holdSCMapData.RecordToUpdate = dd
                            If SolteZa.GlobalServerCalls.DeleteMapDataMasterfile(_holdSCMapData) = False Then
                                MsgBox(_holdSCMapData.DBError)
                                Return False
                            End If
                    End Select
                Next
                For Each r As DataRow In _holdSCMapData.MasterfileData.Rows
                    Select Case r.RowState
                        Case DataRowState.Modified
                            Dim dd As New TELTANORSystem.Databases.RETSYS.D_PERS_SC_MAP
                            ' The key fields come from the Original version and only RepType from
                            ' the Current version. A loaded PT row whose rep type is changed
                            ' therefore sends its loaded district, map type and pay type together
                            ' with the new rep type.
                            dd.PscmDiNo = r("District", DataRowVersion.Original).ToString
                            dd.PscmDmkDiNo = dd.PscmDiNo
                            dd.PscmDmvkDiNo = dd.PscmDiNo
                            dd.PscmDmkMapType = r("MapType", DataRowVersion.Original).ToString
                            dd.PscmDmvkMapType = dd.PscmDmkMapType
                            Select Case dd.PscmDmvkMapType.Trim
                                Case "PT"
                                    dd.PscmDmvkMapValue = r("PayType", DataRowVersion.Original).ToString.Trim
                                Case "BC"
                                    dd.PscmDmvkMapValue = r("BonusCode", DataRowVersion.Original).ToString.Trim
                                Case Else
                                    dd.PscmDmvkMapValue = ""
                            End Select
                            dd.PscmRepType = r("RepType", DataRowVersion.Current).ToString.Trim
                            _holdSCMapData.RecordToUpdate = dd
                            If SolteZa.GlobalServerCalls.UpdateMapDataMasterfile(_holdSCMapData) = False Then
                                MsgBox(_holdSCMapData.DBError)
                                Return False
                            End If
                    End Select
                Next
                For Each r As DataRow In _holdSCMapData.MasterfileData.Rows
                    Select Case r.RowState
                        Case DataRowState.Added
                            ' Added rows have no Original version, so every field comes from
                            ' Current. They go through the same UpdateMapDataMasterfile call as
                            ' modified rows.
                            Dim dd As New TELTANORSystem.Databases.RETSYS.D_PERS_SC_MAP
                            dd.PscmDiNo = r("District", DataRowVersion.Current).ToString
                            dd.PscmDmkDiNo = dd.PscmDiNo
                            dd.PscmDmvkDiNo = dd.PscmDiNo
                            dd.PscmDmkMapType = r("MapType", DataRowVersion.Current).ToString
                            dd.PscmDmvkMapType = dd.PscmDmkMapType
                            Select Case dd.PscmDmvkMapType.Trim
                                Case "PT"
                                    dd.PscmDmvkMapValue = r("PayType", DataRowVersion.Current).ToString.Trim
                                Case "BC"
                                    dd.PscmDmvkMapValue = r("BonusCode", DataRowVersion.Current).ToString.Trim
                                Case Else
                                    dd.PscmDmvkMapValue = ""
                            End Select
                            dd.PscmRepType = r("RepType", DataRowVersion.Current).ToString.Trim

                            _holdSCMapData.RecordToUpdate = dd
                            If SolteZa.GlobalServerCalls.UpdateMapDataMasterfile(_holdSCMapData) = False Then
                                MsgBox(_holdSCMapData.DBError)
                                Return False
                            End If
                    End Select
                Next
            Catch ex As Exception
                ' Any exception in the passes is shown and reported as a failed save.
                MsgBox(ex.Message)
                Return False
            End Try


            If Not _SaveClose Then
                'We want to load up the data as it probably changed because of adds and deletes and updates.
                'We however don't want to redraw it if we are closing the form.
                _InitialLoad = True
                DisplayData()
                _InitialLoad = False
            End If
            Return True
        End If

    End Function

    ''' <summary>
    ''' Checks every row that is not deleted. Map Type is required. PT needs a pay type and no bonus
    ''' code, BC needs a bonus code and no pay type, and DMSC allows neither. Rep Type is always
    ''' required. For example, a BC row with bonus code "X1    ", no pay type and a rep type passes.
    ''' The first failure shows its message and returns False, without saying which row failed. An
    ''' exception falls through and returns False by default.
    ''' </summary>
    Public Function VerifyData() As Boolean
        Try
            For Each r As DataRow In _holdSCMapData.MasterfileData.Rows
                If Not r.RowState = DataRowState.Deleted Then
                    Dim MapType As String = r("MapType", DataRowVersion.Current).ToString
                    Dim PayType As String = r("PayType", DataRowVersion.Current).ToString
                    Dim BonusCode As String = r("BonusCode", DataRowVersion.Current).ToString
                    Dim RepType As String = r("RepType", DataRowVersion.Current).ToString

                    If MapType.Trim = "" Then
                        MsgBox("A Map Type is required.")
                        Return False
                    End If

                    ' Values are trimmed before comparing, so padded combo keys and blanks made of
                    ' spaces count as their trimmed text.
                    If MapType.Trim = "PT" Then
                        If PayType.Trim = "" Then
                            MsgBox("You must enter a Pay Type when the Map Type is PT.")
                            Return False
                        End If
                        If BonusCode.Trim <> "" Then
                            MsgBox("You cannot enter a Bonus Code when the Map Type is PT.")
                            Return False
                        End If
                    End If

                    If MapType.Trim = "BC" Then
                        If BonusCode.Trim = "" Then
                            MsgBox("You must enter a Bonus Code when the Map Type is BC.")
                            Return False
                        End If
                        If PayType.Trim <> "" Then
                            MsgBox("You cannot enter a Pay Type when the Map Type is BC.")
                            Return False
                        End If
                    End If

                    If MapType.Trim = "DMSC" Then
                        If BonusCode.Trim <> "" Then
                            MsgBox("You cannot enter a Bonus Code when the Map Type is DMSC.")
                            Return False
                        End If
                        If PayType.Trim <> "" Then
                            MsgBox("You cannot enter a Pay Type when the Map Type is DMSC.")
                            Return False
                        End If
                    End If

                    If RepType.Trim = "" Then
                        MsgBox("A Rep Type is required.")
                        Return False
                    End If
                End If
            Next

            Return True
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Records the caller, then closes. The close goes through FormClosing, so unsaved edits still
    ''' prompt.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub

    ''' <summary>
    ''' If Mode is set before Load has built the strips, nothing is shown here, and
    ''' SetUpStatusStrips later writes "Change" into the panel.
    ''' </summary>
    Public Sub DisplayMode()
        If Not _SSManager Is Nothing Then
            _SSManager.DataAccessModePanel.Text = modGlobal.ModeString(Mode)
        End If
    End Sub

    ''' <summary>
    ''' AutoGenerateColumns is False, so the grid shows only the eleven columns added here. Each one
    ''' is bound to the table column of the same name through DataPropertyName. Only the four combo
    ''' columns are editable, and sorting is off everywhere. SeqNo, OriginalType and OriginalValue
    ''' are hidden, but their values still sit in the cells, so Delete Line can read SeqNo. Saved
    ''' grid settings are applied last, once the columns exist.
    ''' </summary>
    Private Sub FormatMainGrid()
        With grdMain
            .AutoGenerateColumns = False
            .AutoTabInReadOnlyCell = True
            .GridFont = New Drawing.Font("Courier New", CType(9, Single), Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
            .HeaderFont = New Drawing.Font("Courier New", CType(9, Single), Drawing.FontStyle.Regular, Drawing.GraphicsUnit.Point, CType(0, Byte))
            .Editable = True
            .ReadOnly = False
            .AllowUserToOrderColumns = True
            .RowHeadersWidth = 25
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            .Columns.Add(_DistrictCol)
            ' Indexing by constant is valid here only because the Add just before put the column
            ' at that index.
            .Columns(CDistrict).Name = "District"
            .Columns(CDistrict).HeaderText = "Dist"
            .Columns("District").Width = 50
            .Columns("District").ReadOnly = True
            .Columns("District").Visible = True
            .Columns("District").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("District").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("District").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("District").DataPropertyName = "District"

            .Columns.Add(_MapTypeCol)
            .Columns(CMapType).Name = "MapType"
            .Columns(CMapType).HeaderText = "Map Type"
            .Columns("MapType").Width = 60
            .Columns("MapType").ReadOnly = False
            .Columns("MapType").Visible = True
            .Columns("MapType").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("MapType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("MapType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("MapType").DataPropertyName = "MapType"


            .Columns.Add(_PayTypeCol)
            .Columns(CPayType).Name = "PayType"
            .Columns(CPayType).HeaderText = "Pay Type"
            .Columns("PayType").Width = 60
            .Columns("PayType").ReadOnly = False
            .Columns("PayType").Visible = True
            .Columns("PayType").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("PayType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PayType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("PayType").DataPropertyName = "PayType"


            .Columns.Add(_BonusCodeCol)
            .Columns(CBonusCode).Name = "BonusCode"
            .Columns(CBonusCode).HeaderText = "Bonus Code"
            .Columns("BonusCode").Width = 80
            .Columns("BonusCode").ReadOnly = False
            .Columns("BonusCode").Visible = True
            .Columns("BonusCode").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("BonusCode").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("BonusCode").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("BonusCode").DataPropertyName = "BonusCode"


            .Columns.Add(_RepTypeCol)
            .Columns(CRepType).Name = "RepType"
            .Columns(CRepType).HeaderText = "SC Type"
            .Columns("RepType").Width = 60
            .Columns("RepType").ReadOnly = False
            .Columns("RepType").Visible = True
            .Columns("RepType").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("RepType").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RepType").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("RepType").DataPropertyName = "RepType"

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


            .Columns.Add(_OriginalValueCol)
            .Columns(COriginalValue).Name = "OriginalValue"
            .Columns(COriginalValue).HeaderText = "Original Value"
            .Columns("OriginalValue").Width = 90
            .Columns("OriginalValue").ReadOnly = True
            .Columns("OriginalValue").Visible = False
            .Columns("OriginalValue").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("OriginalValue").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("OriginalValue").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("OriginalValue").DataPropertyName = "OriginalValue"

        End With

        TELTANORSystem.TELTANORNetBase.SaveCustomSettings.LoadGridSettings(grdMain, True, True, False, "frmMFSCMapGrid")
    End Sub


    ''' <summary>
    ''' Builds three Key/Description lists for the combo columns: rep types from the server's SC
    ''' type masterfile, pay types from _PayTypeDictionary, and a fixed list of map types. Each list
    ''' starts with a blank row, because a combo cell raises a data error for any value not in its
    ''' list, and new rows hold "". Any failure leaves a list with fewer rows instead of stopping
    ''' the load.
    ''' </summary>
    Private Sub LoadDropdowns()
        Try

            Dim dt As New DataTable
            With dt
                .Clear()
                .Columns.Add("Key", System.Type.GetType("System.String"))
                .Columns.Add("Description", System.Type.GetType("System.String"))
                Dim dr As DataRow
                dr = .NewRow
                dr("Key") = ""
                dr("Description") = ""
                .Rows.Add(dr)
                Try
                    Dim scData As New GlobalServerCalls.SCTypeData
                    If (GlobalServerCalls.GetSCTypeMasterfile(scData)) Then
                        For Each r As DataRow In scData.MasterfileData.Rows
                            Try
                                dr = dt.NewRow
                                ' The key is the type itself and the text shown is "type -
                                ' description". If the server call fails, only the blank row is
                                ' offered.
                                dr("Key") = r("Type").ToString
                                dr("Description") = r("Type").ToString + " - " + r("Description").ToString
                                dt.Rows.Add(dr)
                            Catch ex As Exception

                            End Try
                        Next
                    End If
                Catch ex As Exception

                End Try

                _RepTypeCol.DataSource = dt
                _RepTypeCol.ValueMember = "Key"
                _RepTypeCol.DisplayMember = "Description"
                _RepTypeCol.DropDownWidth = 400
            End With

            Dim dtPayType As New DataTable
            With dtPayType
                .Clear()
                .Columns.Add("Key", System.Type.GetType("System.String"))
                .Columns.Add("Description", System.Type.GetType("System.String"))
                Dim dr As DataRow
                dr = .NewRow
                dr("Key") = ""
                dr("Description") = ""
                .Rows.Add(dr)

                Try
                    For Each ob As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _PayTypeDictionary

                        Dim PT As TELTANORSystem.Databases.PERPAY.M_PAY_TYPE = CType(ob.Value, TELTANORSystem.Databases.PERPAY.M_PAY_TYPE)
                        Dim Type As String = PT.Code
                        Try
                            dr = dtPayType.NewRow
                            ' Pay-type keys are padded to four characters, so "AB" becomes "AB  ".
                            ' Stored values must be in the same padded form for the combo to
                            ' display them, and SaveData trims them before sending.
                            dr("Key") = Type.ToString.PadRight(4, CChar(" "))
                            dr("Description") = Type.ToString.PadRight(4, CChar(" ")) + " - " + CType(ob.Value, TELTANORSystem.Databases.PERPAY.M_PAY_TYPE).Name
                            dtPayType.Rows.Add(dr)
                        Catch ex As Exception

                        End Try
                    Next
                Catch ex As Exception

                End Try
                _PayTypeCol.DataSource = dtPayType
                _PayTypeCol.ValueMember = "Key"
                _PayTypeCol.DisplayMember = "Description"
                _PayTypeCol.DropDownWidth = 400
            End With

            ' The fixed keys "", BC, DMSC and PT are the only map types that VerifyData and
            ' SaveData distinguish.
            Dim dtMapType As New DataTable
            With dtMapType
                .Clear()
                .Columns.Add("Key", System.Type.GetType("System.String"))
                .Columns.Add("Description", System.Type.GetType("System.String"))
                Dim dr As DataRow
                dr = .NewRow
                dr("Key") = ""
                dr("Description") = ""
                .Rows.Add(dr)
                dr = .NewRow
                dr("Key") = "BC"
                dr("Description") = "BC   - Bonus Code"
                .Rows.Add(dr)
                dr = .NewRow
                dr("Key") = "DMSC"
                dr("Description") = "DMSC - Default SC Type"
                .Rows.Add(dr)
                dr = .NewRow
                dr("Key") = "PT"
                dr("Description") = "PT   - Pay Type"
                .Rows.Add(dr)
                _MapTypeCol.DataSource = dtMapType
                _MapTypeCol.ValueMember = "Key"
                _MapTypeCol.DisplayMember = "Description"
                _MapTypeCol.DropDownWidth = 200
            End With

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this rebuilds only the bonus-code list, from _BonusCodeDictionary entries
    ''' whose district and year match the screen. The district is padded to three digits, so "5"
    ''' becomes "005". District "00" becomes "000", which is replaced by the BC picker's value, so
    ''' "12" there gives "012". The year must equal UserYear. Each call replaces the column's
    ''' DataSource.
    ''' </summary>
    Public Sub LoadDistrictDropDowns()
        Try
            Dim dt As New DataTable
            With dt
                .Clear()
                .Columns.Add("Key", System.Type.GetType("System.String"))
                .Columns.Add("Description", System.Type.GetType("System.String"))
                Dim dr As DataRow
                dr = .NewRow
                dr("Key") = ""
                dr("Description") = ""
                .Rows.Add(dr)
                Try

                    Dim BCDi As String = qcboDistricts.Text.ToString.PadLeft(3, CChar("0"))

                    If BCDi = "000" Then
                        BCDi = qcboBCDistricts.Text.ToString.PadLeft(3, CChar("0"))
                    End If


                    For Each ob As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever) In _BonusCodeDictionary
                        Dim BC As TELTANORSystem.Databases.PERPAY.M_PC_BONUS_CODE = CType(ob.Value, TELTANORSystem.Databases.PERPAY.M_PC_BONUS_CODE)
                        Dim StrDiNo As String = BC.MpbDiNo.PadLeft(3, CChar("0"))
                        Dim StrYrNo As String = BC.MpbYrNo
                        Try

                            If StrDiNo = BCDi AndAlso StrYrNo = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear Then
                                Dim Code As String = CType(ob.Value, TELTANORSystem.Databases.PERPAY.M_PC_BONUS_CODE).MpbCode
                                dr = dt.NewRow
                                ' Bonus-code keys are padded to six characters, matching the form
                                ' in which cell values must be stored for the combo to show them.
                                dr("Key") = Code.ToString.PadRight(6, CChar(" "))
                                dr("Description") = Code.ToString.PadRight(6, CChar(" ")) + " - " + CType(ob.Value, TELTANORSystem.Databases.PERPAY.M_PC_BONUS_CODE).MpbName
                                .Rows.Add(dr)
                            End If
                        Catch ex As Exception

                        End Try
                    Next


                Catch ex As Exception

                End Try
                _BonusCodeCol.DataSource = dt
                _BonusCodeCol.ValueMember = "Key"
                _BonusCodeCol.DisplayMember = "Description"
                _BonusCodeCol.DropDownWidth = 400
            End With

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Always starts from a new container for the district currently in the picker and records that
    ''' district in _CurrentDistrict. Any edits still pending in the old table are dropped, and the
    ''' dirty flag and buttons are reset.
    ''' </summary>
    Public Sub DisplayData()
        _holdSCMapData = New GlobalServerCalls.SCMapData
        _CurrentDistrict = qcboDistricts.Text
        _holdSCMapData.Distict = _CurrentDistrict
        ' The new table is bound even when the load fails, so the grid never shows the rows of
        ' the district left.
        If GetMapDataMasterfile(_holdSCMapData) OrElse _holdSCMapData.MasterfileData IsNot Nothing Then
            Dim bs As New BindingSource
            bs = New BindingSource()
            bs.DataSource = _holdSCMapData.MasterfileData
            grdMain.DataSource = bs
        End If

        ' Cleared whether or not the fetch succeeded, so a failed load leaves the save buttons
        ' disabled.
        _IsDirty = False
        EnableDisableFields()
    End Sub

    ''' <summary>
    ''' Writes the message to the status log when logging is on, then to the status strip once it
    ''' exists. Each step swallows its own errors, so reporting status never interrupts a save.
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
    ''' Used for the caption. It gives the trimmed link-node description, or the default text when
    ''' no link node is set.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        Else
            Return Trim(_MyLinkNode.Description)
        End If
    End Function

    ''' <summary>
    ''' Only the four save commands, toolbar and menu, follow the dirty flag. Close, Print and the
    ''' grid commands stay as they are.
    ''' </summary>
    Private Sub EnableDisableFields()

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

    ''' <summary>
    ''' Reports only the flag. A grid edit counts once a handler has set _IsDirty, not when the cell
    ''' value changes.
    ''' </summary>
    Private Function IsDirty() As Boolean
        Return _IsDirty
    End Function

    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' The toolbar button and menu item for each action share the same icon. Tooltips on the
    ''' toolbar list the shortcut keys as text.
    ''' </summary>
    Private Sub SetupIcons()
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")


        Me.tsmSave.ToolTipText = "Save"
        Me.tsmSave.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        Me.tsmSaveClose.ToolTipText = "Save and Close"
        Me.tsmSaveClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap()
        Me.tsmPrint.ToolTipText = "Print this Form"
        Me.tsmPrint.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        Me.tsmClose.ToolTipText = "Close this Form"
        Me.tsmClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()

        Me.tsbSave.ToolTipText = "Save [F9]"
        Me.tsbSave.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap()
        Me.tsbClose.ToolTipText = "Close [F12]"
        Me.tsbClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap()
        Me.tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        Me.tsbSaveClose.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoFOLDERANDDISK24").ToBitmap()
        Me.tsbPrintForm.ToolTipText = "Print this Form [F11]"
        Me.tsbPrintForm.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()

        Me.tsbAddLine.ToolTipText = "Add Line [F6]"
        Me.tsbAddLine.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap()
        Me.tsmAddLine.ToolTipText = "Add Line"
        Me.tsmAddLine.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCREATE24").ToBitmap()
        Me.tsbDeleteLine.ToolTipText = "Delete Line [F7]"
        Me.tsbDeleteLine.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap()
        Me.tsmDeleteLine.ToolTipText = "Delete Line"
        Me.tsmDeleteLine.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap()

        Me.mnuGridOutput.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap()
        Me.tsbGridOutput.ToolTipText = "Grid Output - Shift + F11 "
        Me.tsbGridOutput.Image = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoTABLE24").ToBitmap()

    End Sub

End Class
