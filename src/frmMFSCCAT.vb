' Edits the SC category masterfile in a grid. Load fetches the table into an SCCatData holder,
' binds it to grdMain through a BindingSource, and lets the user add, edit and delete rows in
' memory. One _IsDirty flag decides whether the save buttons are enabled and whether closing asks
' to save; the add, delete and cell-dirty handlers set it and DisplayData clears it. SaveData ends
' the grid edit and checks for duplicate categories with VerifyData. It then sends deleted,
' modified and added rows to the masterfile in that order, reading each row's DataRowState, and
' reloads afterward unless a save-and-close is running. Rows are found by their hidden SeqNo
' value, and a row's Category can be edited only while its OriginalCat is blank.
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports System.Drawing.SystemFonts
Imports TELTANORSystem.GUI.Controls.TELTANORGridNET
Imports SolteZa.GlobalServerCalls

''' <summary>
''' Each instance owns its own data holder and dirty flag, while the required-field highlight toggle
''' is shared by all instances.
''' </summary>
Public Class frmMFSCCat 



#Region "Class Variables"

    ''' <summary>
    ''' Current access mode; writes go through the Mode property, which can downgrade the requested
    ''' value before storing it.
    ''' </summary>
    Private _MyMode As DATA_FORM_MODE
    Private _MyID As String
    Private _Header As String

    Private _HatchColor As Color 
    ''' <summary>
    ''' Holds whatever was passed to CloseForm, set just before the form closes.
    ''' </summary>
    Private _CloseCaller As Object 
    Private _IsSaved As Boolean
    ''' <summary>
    ''' True while Save and Close is running, so SaveData skips its reload and FormClosing skips its
    ''' unsaved-changes prompt.
    ''' </summary>
    Private _SaveClose As Boolean
    Private _SSManager As TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' Raised around programmatic changes to the grid data (loading and inserting rows) and lowered
    ''' again afterward.
    ''' </summary>
    Private _InitialLoad As Boolean = True
    Private _IsSearching As Boolean
    Private _IsProcessing As Boolean
    Private _MyLinkNode As LinkNode
    ''' <summary>
    ''' Shared by every instance of this form, so a Ctrl+H toggle in one window flips the state the
    ''' next toggle sees in any other window.
    ''' </summary>
    Private Shared _PinkON As Boolean 
    Private _DEFAULTDESC As String = "PERS SC Category"

    ''' <summary>
    ''' Table bound to the grid; DisplayData replaces this holder with a fresh instance on every
    ''' reload, which discards any unsaved row changes.
    ''' </summary>
    Private _holdSCCatData As SCCatData 
    ''' <summary>
    ''' Column objects added to grdMain in FormatMainGrid; each binds to the table column of the
    ''' same name.
    ''' </summary>
    Private _DescriptionCol As New TELTANORTextBoxColumn()
    Private _AbbrevCol As New TELTANORTextBoxColumn()
    Private _CategoryCol As New TELTANORTextBoxColumn()
    Private _AuditIDCol As New TELTANORTextBoxColumn()
    Private _AuditDateCol As New TELTANORTextBoxColumn()
    Private _AuditTimeCol As New TELTANORTextBoxColumn()
    Private _SeqNoCol As New TELTANORTextBoxColumn()
    Private _OriginalCatCol As New TELTANORTextBoxColumn()
    ''' <summary>
    ''' Backing value for IsDirty: set by row add, row delete and cell edits, and cleared only when
    ''' DisplayData reloads.
    ''' </summary>
    Private _IsDirty As Boolean = False

#Region " Enums "
    ''' <summary>
    ''' Grid column indexes; they must match the order in which FormatMainGrid adds the columns
    ''' (Category at 0 through OriginalCat at 7), or the editor setup and SeqNo lookups read the
    ''' wrong cells.
    ''' </summary>
    Private Const CCategory As Integer = 0
    Private Const CDescription As Integer = 1
    Private Const CAbbrev As Integer = 2
    Private Const CAuditID As Integer = 3
    Private Const CAuditDate As Integer = 4
    Private Const CAuditTime As Integer = 5
     Private Const CSeqNo As Integer = 6
     Private Const COriginalCat As Integer = 7
#End Region

#End Region

#Region "DataForm_FormEvents"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Supplies the caption description and the SecurityFlag the Mode setter reads; that setter
    ''' uses it without a null check whenever a mode other than ReadMode is requested.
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
    ''' Asks to save only when there are unsaved edits and the close did not come from Save and
    ''' Close; choosing No closes and drops the edits.
    ''' </summary>
    Private Sub DataForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim response As DialogResult
        If _SaveClose = False AndAlso IsDirty() Then
            'YES - data can be changed - ask user if they want to save data
            response = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            ' Cancel keeps the form open, and so does a Yes whose save fails.
            If response = DialogResult.Cancel Then
                ' don't close - exit sub
                e.Cancel = True
                Exit Sub
            ElseIf response = DialogResult.Yes Then
                ' save data //
                If Not SaveData(Nothing) Then
                    'Saving caused error - Do not close form - 
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
        ' Form and grid settings are stored on every close that gets past the prompt, under the
        ' same grid key that FormatMainGrid loads.
        SaveCustomSettings.SaveFormSettings(Me, "")
        SaveCustomSettings.SaveGridSettings(grdMain, True, True, True, "frmMFSCCatGrid")
    End Sub

    ''' <summary>
    ''' Order matters: the status strips must exist before anything writes status, and the columns
    ''' must be built with their DataPropertyName before DisplayData binds the table, because
    ''' AutoGenerateColumns is off.
    ''' </summary>
    Private Sub DataForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupIcons()
        SetUpStatusStrips()
        SaveCustomSettings.LoadFormSettings(Me, 789, 539, "") 
        ' Folder the grid uses for files it writes, under the user data path.
        grdMain.FileSaveLocation = TELTANORGlobal.TELTANORPathDataQCCUser & "\temp\"
        FormatMainGrid() 
        DisplayData() 
        _InitialLoad = False
    End Sub

    ''' <summary>
    ''' Resets the caption on every repaint so it follows the link node description; a failure here
    ''' is ignored so painting goes on.
    ''' </summary>
    Private Sub frmMFSCCat_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Try
            CoreRoutines.SetupFormCaption(Me, Description(), GetDistrictString(), "TELTANOR/OASIS")
        Catch ex As Exception
            Exit Try
        End Try

    End Sub

    Private Sub DataForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' ACTIVATE IS NEEDED SO FORM Closing IS FIRED 
        Activate()

    End Sub
#End Region

#Region " Setup Status Strip Manager "
    ''' <summary>
    ''' Builds the upper and lower status strips through the manager, then prepares the progress
    ''' panel as a hidden marquee bar.
    ''' </summary>
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, True, True, True, True, TELTANORStatusStripMode.TELTANORApplicationMode, DATA_FORM_MODE.ChangeMode)

        Try
            Dim RecordControl As ToolStripItem = _SSManager.MessagePanel
            Dim ProgressBarControl As ToolStripItem = _SSManager.ProgressbarPanel
            Dim DataAccessMode As ToolStripItem = _SSManager.DataAccessModePanel

            Dim EmployeeLabel As ToolStripStatusLabel
            Dim EmployeePanel As ToolStripItem
            EmployeePanel = _SSManager.UpperStatusStrip.Items.Add("")
            EmployeeLabel = TryCast(EmployeePanel, ToolStripStatusLabel)
            ' If the added item is not a status label, TryCast yields Nothing and this With block
            ' throws into the Catch, which skips the rebuild below.
            With EmployeeLabel
                .BorderSides = ToolStripStatusLabelBorderSides.All
                .BorderStyle = Border3DStyle.SunkenInner
            End With

            With EmployeePanel
                .DisplayStyle = ToolStripItemDisplayStyle.Text
                .Name = "EmployeePanel"
                .AutoSize = True
                .Font = New Font("Tahoma", 8.25, FontStyle.Bold)
                .Text = "Employee Name"
            End With
            ' The Clear removes the label added above, so the upper strip ends up with just the
            ' message, progress and access-mode items, in that order.
            _SSManager.UpperStatusStrip.Items.Clear()
            _SSManager.UpperStatusStrip.Items.Add(RecordControl)
            _SSManager.UpperStatusStrip.Items.Add(ProgressBarControl)
            _SSManager.UpperStatusStrip.Items.Add(DataAccessMode)

        Catch ex As Exception
            ' do nothing 
        End Try
        ' Initial access-mode text, matching the ChangeMode passed to the manager.
        _SSManager.DataAccessModePanel.Text = "Change"

        tspProgress = _SSManager.ProgressbarPanel
        ' In Marquee style the bar animates on its own, so Minimum, Maximum and Value do not move
        ' it; it stays hidden until something sets Visible.
        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 250 ' http://msdn.microsoft.com/en-us/library/system.windows.forms.progressbar.marqueeanimationspeed.aspx
            .Style = ProgressBarStyle.Marquee
        End With
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
    End Sub

    ''' <summary>
    ''' Any mode other than ReadMode becomes ReadMode unless the link node's SecurityFlag is exactly
    ''' W; for example, ChangeMode requested with flag R stores ReadMode. The stored mode is then
    ''' shown on the status strip.
    ''' </summary>
    Public Property Mode() As TELTANOREnumerations.DATA_FORM_MODE
        Get
            Return _MyMode
        End Get
        Set(ByVal Value As TELTANOREnumerations.DATA_FORM_MODE)
            If Value <> DATA_FORM_MODE.ReadMode Then
                If _MyLinkNode.SecurityFlag <> "W" Then Value = DATA_FORM_MODE.ReadMode
            End If
            _MyMode = Value
            DisplayMode()
        End Set
    End Property
#End Region

#Region "Event Handlers"

    ''' <summary>
    ''' Appends a blank row straight to the bound DataTable, so it shows at the end of the grid, and
    ''' marks the form dirty; any failure is swallowed and _InitialLoad is still reset.
    ''' </summary>
    Private Sub tsbAddLine_Click(sender As Object, e As EventArgs) Handles tsmAddLine.Click, tsbAddLine.Click
        Try
        Try
            _InitialLoad = True
            Dim newrow As DataRow = _holdSCCatData.MasterfileData.NewRow()
            newrow("Category") = ""
            newrow("Description") = ""
            newrow("Abbrev") = ""
            newrow("AuditID") = ""
            newrow("AuditDate") = ""
            newrow("AuditTime") = ""
            ' The SeqNo gives the new row the identity that delete, the Category editor lookup and
            ' VerifyData all match on.
            newrow("SeqNo") = _holdSCCatData.GetNextSeqNum()
            ' A blank OriginalCat keeps the Category cell editable for this new row (see
            ' grdMain_EditingControlShowing).
            newrow("OriginalCat") = ""
            _holdSCCatData.MasterfileData.Rows.Add(newrow)
            _IsDirty = True
            ' Columns are not sortable, so the new row sits last and this moves the grid onto it.
            grdMain.GoToRow(grdMain.RowCount - 1)
            EnableDisableFields()
        Catch ex as Exception
            'Do Nothing
        End Try
        _InitialLoad = False

        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by matching the current grid row's hidden SeqNo against the table rather than by
    ''' grid index. Nothing happens with an empty grid or when the user cancels.
    ''' </summary>
    Private Sub tsbDeleteLine_Click(sender As Object, e As EventArgs) Handles tsmDeleteLine.Click, tsbDeleteLine.Click
        Try
        If grdMain.RowCount < 1 Then Exit Sub
        If MsgBox("Are you sure you want to delete the selected row from the grid?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            Dim SeqNo As String
            ' If the SeqNo cannot be read it stays blank, and then only a row whose SeqNo is also
            ' blank would match below.
            SeqNo = ""
            Try
                SeqNo = grdMain.GetCellValue(CSeqNo, grdMain.GetCurrentRow).ToString
            Catch ex As Exception
                ' do nothing 
            End Try
            For Each RowView As DataRow In _holdSCCatData.MasterfileData.Rows
                Try
                    ' Deleted rows are skipped because their Current version can no longer be
                    ' read.
                    If RowView.RowState <> DataRowState.Deleted Then
                        If RowView("SeqNo", DataRowVersion.Current).ToString() = SeqNo Then
                            ' Delete marks a loaded row for removal so SaveData can still read its
                            ' Original values, but removes an Added row outright; Exit For stops
                            ' enumerating right after either change.
                            RowView.Delete()
                            Exit For
                        End If
                    End If
                Catch ex As Exception
                    'do Nothing
                End Try
            Next


            _IsDirty = True
            EnableDisableFields()
        End If
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the text editor as editing starts: Category takes up to 4 upper-case characters,
    ''' Description up to 60 mixed-case, Abbrev up to 16 upper-case. Other columns fall through
    ''' unchanged.
    ''' </summary>
    Private Sub grdMain_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles grdMain.EditingControlShowing

     
         Dim col As Integer 
        Try
            col = grdMain.GetCurrentColumn()
            Select Case col
                Case CCategory
                    Dim editControl As TELTANORTextBoxEditingControl
                    editControl = TryCast(e.Control, TELTANORTextBoxEditingControl)
                    editControl.MaxLength = 4
                    Dim SeqNo As String
                    Dim OrigCategory As String
                    SeqNo = ""
                    OrigCategory = ""

                    Try
                        SeqNo = grdMain.GetCellValue(CSeqNo, grdMain.GetCurrentRow).ToString
                    Catch ex As Exception
                        ' do nothing 
                    End Try

                    ' Finds the table row for the edited grid row by SeqNo in order to read its
                    ' OriginalCat.
                    For Each RowView As DataRow In _holdSCCatData.MasterfileData.Rows
                        Try
                             If RowView("SeqNo", DataRowVersion.Current).ToString() = SeqNo Then
                                OrigCategory = RowView("OriginalCat", DataRowVersion.Current).ToString()
                                Exit For
                            End If
                        Catch ex As Exception
                            'do Nothing
                        End Try
                    Next

                    ' Category can be edited only while OriginalCat is blank, so a row's key is
                    ' fixed once it has an original category. SaveData depends on this when it
                    ' updates modified rows under their Original Category.
                    If OrigCategory.Trim() = "" Then
                        editControl.Editable = True
                    Else
                        editControl.Editable = False
                    End If

                    editControl.EnforceUpperCase = True
                Case CDescription
                     Dim editControl As TELTANORTextBoxEditingControl
                    editControl = TryCast(e.Control, TELTANORTextBoxEditingControl)
                    editControl.MaxLength = 60
                    editControl.Editable = True
                    editControl.EnforceUpperCase = False
                Case CAbbrev
                     Dim editControl As TELTANORTextBoxEditingControl
                    editControl = TryCast(e.Control, TELTANORTextBoxEditingControl)
                    editControl.MaxLength = 16
                    editControl.Editable = True
                    editControl.EnforceUpperCase = True
           End Select
         Catch ex As Exception
            'Do Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Only edits in Category, Description or Abbrev set the dirty flag; the save buttons are
    ''' refreshed either way.
    ''' </summary>
    Private Sub grdMain_Dirty(ByVal Reason As String) Handles grdMain.Dirty
        Try
            Select Case grdMain.GetCurrentColumn()
                Case CDescription
                    _IsDirty = True
                Case CAbbrev
                    _IsDirty = True
                Case CCategory
                    _IsDirty = True
            End Select
            EnableDisableFields()
        Catch ex As Exception
            'Do Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Ctrl+H toggles required-field highlighting on this form; the shared flag records which way
    ''' the last toggle went.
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

#End Region

#Region "Toolstrip Event Handlers"
    ''' <summary>
    ''' The wait cursor works as a busy guard: a click that arrives while another toolstrip action
    ''' is running is ignored, and Finally restores the default cursor even if the action throws.
    ''' </summary>
    Private Sub tsmClose_Click(sender As System.Object, e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        If Not (Me.Cursor = Cursors.WaitCursor) Then
            Try
                Me.Cursor = Cursors.WaitCursor
                CloseForm(sender)
            Catch ex As Exception
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub tsmPrint_Click(sender As System.Object, e As System.EventArgs) Handles tsmPrint.Click, tsbPrintForm.Click
        If Not (Me.Cursor = Cursors.WaitCursor) Then
            Try
                Me.Cursor = Cursors.WaitCursor
                PrintForm()
            Catch ex As Exception
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub mnuGridOutput_Click(sender As Object, e As EventArgs) Handles mnuGridOutput.Click, tsbGridOutput.Click
        If Not (Me.Cursor = Cursors.WaitCursor) Then
            Try
                Me.Cursor = Cursors.WaitCursor
                grdMain.OutputGrid()
            Catch ex As Exception
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The result is not checked here; SaveData shows its own failure messages.
    ''' </summary>
    Private Sub tsmSave_Click(sender As System.Object, e As System.EventArgs) Handles tsmSave.Click, tsbSave.Click
        If Not (Me.Cursor = Cursors.WaitCursor) Then
            Try
                Me.Cursor = Cursors.WaitCursor
                SaveData(Nothing)

            Catch ex As Exception
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If

    End Sub

    ''' <summary>
    ''' _SaveClose is raised before saving so SaveData skips its reload and FormClosing does not ask
    ''' again. On failure it is lowered, so the form stays open with the edits intact and a later
    ''' close still asks.
    ''' </summary>
    Private Sub tsmSaveClose_Click(sender As System.Object, e As System.EventArgs) Handles tsmSaveClose.Click, tsbSaveClose.Click 
        If Not (Me.Cursor = Cursors.WaitCursor) Then
            Try
                Me.Cursor = Cursors.WaitCursor
                _SaveClose = True
                If Not SaveData(Nothing) Then
                    _SaveClose = False
                    Exit Sub
                End If
                MessageBox.Show("Save succeeded", "Save", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                Close()

            Catch ex As Exception
            Finally
                Me.Cursor = Cursors.Default
            End Try
        End If
     End Sub


    Private Sub RearrangeAllScreensToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EmployeeLoader.RearrangeDataForms() 
    End Sub


#End Region

#Region "DataForm_FormFunctions"
    ''' <summary>
    ''' Always returns True, and the status it sets is cleared at once; the duplicate-category check
    ''' is VerifyData, which only SaveData calls.
    ''' </summary>
    Public Function ValidateData(ByVal data As Object) As Boolean
        DisplayStatus("Validating ...")
        DisplayStatus("")
        'SEE ME.VERIFYDATA But only called on SaveData
        Return True
    End Function

    ''' <summary>
    ''' Returns True only when every pending change reached the masterfile. Three passes run:
    ''' deletions, then modified rows, then added rows, so a category freed by a deleted row can be
    ''' reused by a new row in the same save. A failing call shows the holder's DBError and returns
    ''' at once, leaving earlier records already written and the table's row states as they were. If
    ''' VerifyData rejects the data, the function ends without a Return and yields False.
    ''' </summary>
    Public Function SaveData(ByVal data As Object) As Boolean
        DisplayStatus("")
        'End the current edit:
        Try
            ' Commits any cell still being edited so its value is in the table before the row
            ' states are read.
            grdMain.EndEdit()
            DataTableForceChangedRowsToUpdate(_holdSCCatData.MasterfileData)
        Catch ex As Exception
            'do Nothing
        End Try
        If VerifyData() = True Then
            'First Delete anything that needs to be deleted
            Try
                For Each RowView As DataRow In _holdSCCatData.MasterfileData.Rows
                    Select Case RowView.RowState
                        ' Deleted rows can only be read through their Original version; only
                        ' Category, Description and Abbrev are sent.
                        Case DataRowState.Deleted
                            Dim record As New M_PERS_SC_CAT
                            record.PsccCategory = RowView("Category", DataRowVersion.Original).ToString()
                            record.PsccDesc = RowView("Description", DataRowVersion.Original).ToString.Trim()
                            record.PsccAbbr = RowView("Abbrev", DataRowVersion.Original).ToString.Trim()
                            
                            _holdSCCatData.RecordToUpdate = record
                            If Not DeleteSCCatMasterfile(_holdSCCatData) Then
                                MsgBox(_holdSCCatData.DBError)
                                Return False
                            End If
                        Case Else
                            'Do nothing
                    End Select
                Next

                For Each RowView As DataRow In _holdSCCatData.MasterfileData.Rows
                    Select Case RowView.RowState
                        Case DataRowState.Modified
                            Dim record As New M_PERS_SC_CAT
                            ' The key comes from the Original Category and the other fields from
                            ' Current values, which agree because a loaded row's Category cannot
                            ' be edited.
                            record.PsccCategory = RowView("Category", DataRowVersion.Original).ToString()
                            record.PsccDesc = RowView("Description", DataRowVersion.Current).ToString.Trim()
                            record.PsccAbbr = RowView("Abbrev", DataRowVersion.Current).ToString.Trim()
                            
                            _holdSCCatData.RecordToUpdate = record
                            If Not UpdateSCCatMasterfile(_holdSCCatData) Then
                                MsgBox(_holdSCCatData.DBError)
                                Return False
                            End If

                        Case Else
                            'Do nothing
                    End Select
                Next

                For Each RowView As DataRow In _holdSCCatData.MasterfileData.Rows
                    Select Case RowView.RowState
                        Case DataRowState.Added
                            Dim record As New M_PERS_SC_CAT
                            record.PsccCategory = RowView("Category", DataRowVersion.Current).ToString()
                            record.PsccDesc = RowView("Description", DataRowVersion.Current).ToString.Trim()
                            record.PsccAbbr = RowView("Abbrev", DataRowVersion.Current).ToString.Trim()
                            
                            _holdSCCatData.RecordToUpdate = record
                            ' Added rows also go through UpdateSCCatMasterfile; there is no
                            ' separate insert call.
                            If Not UpdateSCCatMasterfile(_holdSCCatData) Then
                                MsgBox(_holdSCCatData.DBError)
                                Return False
                            End If
                        Case Else
                            'Do nothing
                    End Select
                Next

            Catch ex As Exception
                MsgBox(ex.Message)
                Return False
            End Try
            'Now refresh screen
            If _SaveClose = False Then
                DisplayData()
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Rejects the data when two non-deleted rows share a Category, comparing every row with every
    ''' other and telling them apart by SeqNo. For example, SeqNo 1 and 4 both holding AB fail,
    ''' while AB next to a deleted AB passes. The comparison is exact, so two new rows left blank
    ''' also count as duplicates. An exception ends the function without a Return, which gives
    ''' False.
    ''' </summary>
    Public Function VerifyData() As Boolean 
        Try
            For Each RowView As DataRow In _holdSCCatData.MasterfileData.Rows
                If RowView.RowState <> DataRowState.Deleted Then
                    Dim category As String = RowView("Category", DataRowVersion.Current).ToString()
                    Dim SeqNo As String = RowView("SeqNo", DataRowVersion.Current).ToString()
                    For Each RowView2 As DataRow In _holdSCCatData.MasterfileData.Rows
                        If RowView2.RowState <> DataRowState.Deleted Then
                            If RowView2("SeqNo", DataRowVersion.Current).ToString() <> SeqNo Then
                                If category = RowView2("Category", DataRowVersion.Current).ToString() Then
                                    MsgBox("You cannot have multiple categories that are the same.")
                                    Return False
                                End If
                            End If
                        End If
                    Next
                End If
            Next

            Return True
        Catch ex As Exception
            'Do Nothing
        End Try

    End Function

    ''' <summary>
    ''' Records the caller and closes; the close still passes through FormClosing and its save
    ''' prompt.
    ''' </summary>
    Public Sub CloseForm(ByVal caller As Object)
        _CloseCaller = caller
        Me.Close()
    End Sub

    ''' <summary>
    ''' Guarded because Mode can be set before Load has created the status strip manager.
    ''' </summary>
    Public Sub DisplayMode()
        If _SSManager IsNot Nothing Then
            _SSManager.DataAccessModePanel.Text = ModeString(Mode)
        End If
    End Sub

    ''' <summary>
    ''' Builds the eight bound columns in the order the column-index constants expect. SeqNo and
    ''' OriginalCat are hidden but stay bound so their values can be read from grid cells. Saved
    ''' grid settings are applied only after every column exists.
    ''' </summary>
    Private Sub FormatMainGrid()
        'SETUP GRID 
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

            .Columns.Add(_CategoryCol)
            .Columns(0).Name = "Category"
            .Columns(0).HeaderText = "Cat"
            .Columns("Category").Width = 50

            .Columns("Category").ReadOnly = False
            .Columns("Category").Visible = True
            .Columns("Category").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Category").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Category").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Category").DataPropertyName = "Category"

            .Columns.Add(_DescriptionCol)
            .Columns(1).Name = "Description"
            .Columns(1).HeaderText = "Description"
            .Columns("Description").Width = 300

             .Columns("Description").ReadOnly = False
            .Columns("Description").Visible = True
            .Columns("Description").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Description").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Description").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Description").DataPropertyName = "Description"

            .Columns.Add(_AbbrevCol)
            .Columns(2).Name = "Abbrev"
            .Columns(2).HeaderText = "Abbreviation"
            .Columns("Abbrev").Width = 140

            .Columns("Abbrev").ReadOnly = False
            .Columns("Abbrev").Visible = True
            .Columns("Abbrev").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("Abbrev").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Abbrev").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("Abbrev").DataPropertyName = "Abbrev"

            .Columns.Add(_AuditIDCol)
            .Columns(3).Name = "AuditID"
            .Columns(3).HeaderText = "Audit ID"
            .Columns("AuditID").Width = 50

            .Columns("AuditID").ReadOnly = True
            .Columns("AuditID").Visible = True
            .Columns("AuditID").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("AuditID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AuditID").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AuditID").DataPropertyName = "AuditID"

            .Columns.Add(_AuditDateCol)
            .Columns(4).Name = "AuditDate"
            .Columns(4).HeaderText = "Audit Date"
            .Columns("AuditDate").Width = 90

            .Columns("AuditDate").ReadOnly = True
            .Columns("AuditDate").Visible = True
            .Columns("AuditDate").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("AuditDate").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .Columns("AuditDate").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AuditDate").DataPropertyName = "AuditDate"

            .Columns.Add(_AuditTimeCol)
            .Columns(5).Name = "AuditTime"
            .Columns(5).HeaderText = "Audit Time"
            .Columns("AuditTime").Width = 90

            .Columns("AuditTime").ReadOnly = True
            .Columns("AuditTime").Visible = True
            .Columns("AuditTime").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("AuditTime").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("AuditTime").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("AuditTime").DataPropertyName = "AuditTime"

            .Columns.Add(_SeqNoCol)
            .Columns(6).Name = "SeqNo"
            .Columns(6).HeaderText = "SeqNo"
            .Columns("SeqNo").Width = 90

            .Columns("SeqNo").ReadOnly = True
            ' Hidden key column read by the delete handler and by the Category editor lookup.
            .Columns("SeqNo").Visible = False
            .Columns("SeqNo").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("SeqNo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("SeqNo").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("SeqNo").DataPropertyName = "SeqNo"

            .Columns.Add(_OriginalCatCol)
            .Columns(7).Name = "OriginalCat"
            .Columns(7).HeaderText = "OriginalCat"
            .Columns("OriginalCat").Width = 90

            .Columns("OriginalCat").ReadOnly = True
            ' Hidden; a blank value here is what leaves Category editable for a row.
            .Columns("OriginalCat").Visible = False
            .Columns("OriginalCat").SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns("OriginalCat").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("OriginalCat").HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
            .Columns("OriginalCat").DataPropertyName = "OriginalCat"

        End With

        SaveCustomSettings.LoadGridSettings(grdMain, True, True, False, "frmMFSCCatGrid")

    End Sub

    ''' <summary>
    ''' Fetches the whole table into a new holder and rebinds it only if the fetch succeeds; either
    ''' way the dirty flag and the save buttons are reset.
    ''' </summary>
    Public Sub DisplayData()
        _InitialLoad = True
        _holdSCCatData = New SCCatData()
        If (GetSCCatMasterfile(_holdSCCatData)) Then
            Dim bindsource As New BindingSource()
            bindsource = New BindingSource
            bindsource.DataSource = _holdSCCatData.MasterfileData
            grdMain.DataSource = bindsource
        End If
        _IsDirty = False
        EnableDisableFields()
        _InitialLoad = False
    End Sub

    ''' <summary>
    ''' Logging and the status bar are tried separately so a failure in one does not block the
    ''' other; before the strips exist, only logging happens.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
        Try
            If STATUSLogging Then AppendToSTATUSLog(message, Me.Name)
        Catch ex As Exception
            'do nothing
        End Try
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(message)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Caption text falls back to the default description when no link node has been assigned.
    ''' </summary>
    Private Function Description() As String
        If _MyLinkNode Is Nothing Then
            Description = _DEFAULTDESC
        Else
            Description = Trim(_MyLinkNode.Description)
        End If
    End Function

    ''' <summary>
    ''' Keeps all four save controls, toolbar and menu alike, in step with the dirty flag.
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

    Private Function IsDirty() As Boolean
        Return _IsDirty 
    End Function

    Private Sub PrintForm()
        TELTANORFormPrinter.PrintForm(Me, True, True)
    End Sub

    ''' <summary>
    ''' Toolbar and menu items for the same action get the same icon; the form icon is set here as
    ''' well.
    ''' </summary>
    Private Sub SetupIcons()
        Icon = TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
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
