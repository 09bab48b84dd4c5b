''' <summary>
''' Edits one entry of a control record's 20-slot code table: a pseudocode with its pay types, up to
''' four profile selections, two maximum amounts and a note. On load the form sets up its status
''' strips and raises GetStuff, so the caller supplies the profile dictionary, control record,
''' sequence number, mode and system code by reference. It then builds the combo lists and shows the
''' stored entry. Save runs ReturnData, which validates the screen, writes a new entry and its
''' pay-type entry into the shared control record and raises Commit. GetSeqIndex maps the sequence
''' number to a slot, and in add mode the first save claims the first empty slot and switches the
''' form to change mode. Field edits only re-enable the save commands; nothing reaches the control
''' record until a save.
''' </summary>
Public Class frmCARTCTLEdit
    ''' <summary>
    ''' The handler fills every argument by reference before the form uses them. If nothing handles
    ''' it, the fields stay Nothing, the profile combos stay unbound and the pseudocode list shows
    ''' only the missing-code prompt.
    ''' </summary>
    Public Event GetStuff(ByRef StatDedDic As System.Collections.Generic.SortedDictionary(Of String, GlobalServerCalls.StatDedProfile), ByRef ControlRec As GlobalServerCalls.RCAControl, ByRef SeqNo As Integer, ByRef theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE, ByRef RetSystem As String)
    ''' <summary>
    ''' Raised only after validation passes and after the entry is already stored in the shared
    ''' control record; SeqNo is the 1-based slot number the entry holds.
    ''' </summary>
    Public Event Commit(ByVal CodeEntry As GlobalServerCalls.RCAControlPRLCodeEntry, ByVal SeqNo As Integer)
    Private _ControlRec As GlobalServerCalls.RCAControl
    Private _StatDeds() As GlobalServerCalls.StatDedProfile
    ''' <summary>
    ''' Source for both profile tables; it is only enumerated in key order, never looked up by key
    ''' here.
    ''' </summary>
    Private _StatDedDic As System.Collections.Generic.SortedDictionary(Of String, GlobalServerCalls.StatDedProfile)
    ''' <summary>
    ''' Profile rows in dictionary order with a leading blank row; each profile combo binds to its
    ''' own copy of it.
    ''' </summary>
    Private _dtStatDeds As New DataTable("dtStatDeds")
    ''' <summary>
    ''' Same rows reordered by profile name, swapped into the combos by the sort-by-name commands.
    ''' </summary>
    Private _dtStatDedsSortedByName As New DataTable("dtStatDedsSortedByName")
    ''' <summary>
    ''' Holds the entry shown at load and, after a save, the entry just written.
    ''' </summary>
    Private _CodeEntry As GlobalServerCalls.RCAControlPRLCodeEntry
    Private _PseudoEntry As GlobalServerCalls.RCAControlPseudoCodeEntry
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    Private tspProgress As ToolStripProgressBar
    ''' <summary>
    ''' Backing flag for Dirty; set it through the property so the status marker follows.
    ''' </summary>
    Private _Dirty As Boolean
    ''' <summary>
    ''' 1-based slot number; in add mode it is replaced by the new slot's number after the first
    ''' save.
    ''' </summary>
    Private _SeqNo As Integer
    Private _mode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE
    Private _CurrentRS As String
    ''' <summary>
    ''' Set while the pseudocode combo is being rebound, so its selection handler stops after
    ''' clearing the pay-type boxes.
    ''' </summary>
    Private _LoadingPseudoCodes As Boolean

    Private Sub frmCARTCTLEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception ends loading quietly and skips the remaining steps, including the sort
        ' command states.
        Try

            ' Status strips come first because DisplayStatus, DisplayMode and Dirty all skip their
            ' display work or fail quietly without the strip manager.
            SetUpStatusStrips()
            SetupMenuIcons()
            ' Clearing runs before GetStuff, so _mode is still its default 0 and the clear handler
            ' sets Dirty to False.
            tsmClearScreen.PerformClick()
            'Get the data from the caller:
            RaiseEvent GetStuff(_StatDedDic, _ControlRec, _SeqNo, _mode, _CurrentRS)
            'Display the mode we will work in:
            DisplayMode(_mode)

            ' Profile lists are built before the entry is loaded so the selections below have rows
            ' to match.
            LoadStatDeds()
            ' Fills the shared pseudocode dictionary only when no earlier caller has;
            ' LoadPseudocodes makes the same check.
            If modGlobal._RCAPseudocodeDic Is Nothing Then
                modGlobal.PopulatePseudocodes(True, "")
            End If
            LoadPseudocodes()

            ' Only SeqNo 0 to 20 is loaded. Outside mode 2, SeqNo 0 maps to index -1 and loads
            ' nothing. In mode 2 the index is an empty slot, so the fields stay cleared.
            If _SeqNo >= 0 AndAlso _SeqNo <= 20 Then
                Dim SeqIndex As Integer = GetSeqIndex(_SeqNo)
                If SeqIndex >= 0 Then
                    ' For a change entry with SeqNo 5, GetSeqIndex gives index 4, the fifth slot
                    ' of the table.
                    _CodeEntry = _ControlRec.RCACONTROLPRLCodeTable(SeqIndex)
                    With _CodeEntry
                        'Load the pseudoCode
                        SelectItemByString(qcbPseudo, Trim(.PyPseudoCode), True, True, -1, 1)
                        ' A blank profile slot leaves its combo at the cleared selection instead
                        ' of matching the blank row.
                        If Trim(.PtStatDedProfile1) <> "" Then
                            SelectItemByString(qcbStatDed1, .PtStatDedProfile1, True, True, -1, 0)
                        End If
                        If Trim(.PtStatDedProfile2) <> "" Then
                            SelectItemByString(qcbStatDed2, .PtStatDedProfile2, True, True, -1, 0)
                        End If
                        If Trim(.PtStatDedProfile3) <> "" Then
                            SelectItemByString(qcbStatDed3, .PtStatDedProfile3, True, True, -1, 0)
                        End If
                        If Trim(.PtStatDedProfile4) <> "" Then
                            SelectItemByString(qcbStatDed4, .PtStatDedProfile4, True, True, -1, 0)
                        End If
                        ' Amounts go in as the default string form of the stored numbers.
                        qmbEarnings.FormattedValue = .PtMaxEarnings.ToString
                        qmbRetBase.FormattedValue = .PtMaxPayRate.ToString
                        qtbUserNote.Text = Trim(.PtUserNote)
                    End With
                End If
            End If
            ' Lists start in code order, so only the sort-by-name commands are offered.
            tsmSortListsByCode.Enabled = False
            tsmSortListsByName.Enabled = True
            tsbSortListsByCode.Enabled = False
            tsbSortListsByName.Enabled = True

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Setting the property also shows "*" in the status panel named DirtyPanel when True and
    ''' blanks it when False; the flag is stored even when the panel can't be found.
    ''' </summary>
    Private Property Dirty As Boolean
        Get
            Return _Dirty
        End Get
        Set(value As Boolean)
            _Dirty = value
            Try
                If _SSManager Is Nothing Then Exit Property
                If _SSManager.UpperStatusStrip.Items("DirtyPanel") Is Nothing Then Exit Property
                If value Then
                    _SSManager.UpperStatusStrip.Items("DirtyPanel").Text = "*"
                Else
                    _SSManager.UpperStatusStrip.Items("DirtyPanel").Text = ""
                End If
            Catch ex As Exception

            End Try
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the pseudocode list for the current system code; the dropdown width is fitted only
    ''' when a system code is set.
    ''' </summary>
    Private Sub LoadPseudocodes()
        Try
            If modGlobal._RCAPseudocodeDic Is Nothing Then
                modGlobal.PopulatePseudocodes(True, "")
            End If
            PopulatePseudecodesByRetsys()
            ' PopulatePseudecodesByRetsys may already have reformatted _CurrentRS to two
            ' characters before this test.
            If _CurrentRS = "" Then Exit Sub
            SetDroppedWidth(qcbPseudo, "Description", 0, True)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Binds the four profile combos to the code-ordered table, then builds the name-ordered table
    ''' used by the sort commands.
    ''' </summary>
    Private Sub LoadStatDeds()
        Try
            If _StatDedDic Is Nothing Then
                Exit Sub
            End If
            ' PopulateStatDeds adds a blank row plus one per profile, so with 5 profiles the table
            ' holds 6 rows, the count test sees 6 against 5, and the table is rebuilt on each
            ' call.
            If _dtStatDeds Is Nothing OrElse _dtStatDeds.Rows.Count <> _StatDedDic.Count OrElse _dtStatDeds.Columns.Count = 0 Then
                PopulateStatDeds()
            End If

            ' Each combo gets its own copy because combos bound to one DataTable share a currency
            ' manager, and picking a profile in one would move the others.
            Me.qcbStatDed1.DataSource = _dtStatDeds.Copy
            Me.qcbStatDed1.ValueMember = "Value"
            Me.qcbStatDed1.DisplayMember = "Description"

            Me.qcbStatDed2.DataSource = _dtStatDeds.Copy
            Me.qcbStatDed2.ValueMember = "Value"
            Me.qcbStatDed2.DisplayMember = "Description"

            Me.qcbStatDed3.DataSource = _dtStatDeds.Copy
            Me.qcbStatDed3.ValueMember = "Value"
            Me.qcbStatDed3.DisplayMember = "Description"

            Me.qcbStatDed4.DataSource = _dtStatDeds.Copy
            Me.qcbStatDed4.ValueMember = "Value"
            Me.qcbStatDed4.DisplayMember = "Description"
            SetDroppedWidth(qcbStatDed1, "Description", 0, True)
            SetDroppedWidth(qcbStatDed2, "Description", 0, True)
            SetDroppedWidth(qcbStatDed3, "Description", 0, True)
            SetDroppedWidth(qcbStatDed4, "Description", 0, True)
            PopulateStatDedsSortedByDesc()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the code-ordered table: two string columns, a blank first row so that no profile can
    ''' be chosen, then one row per profile in the dictionary's key order.
    ''' </summary>
    Private Sub PopulateStatDeds()
        Try
            _dtStatDeds = New DataTable
            Dim dr As DataRow
            Dim c1 As New DataColumn
            c1.ColumnName = "Value"
            c1.DataType = Type.GetType("System.String")
            Dim c2 As New DataColumn
            c2.ColumnName = "Description"
            c2.DataType = Type.GetType("System.String")
            _dtStatDeds.Columns.Add(c1)
            _dtStatDeds.Columns.Add(c2)
            dr = _dtStatDeds.NewRow
            dr("Value") = ""
            dr("Description") = ""
            _dtStatDeds.Rows.Add(dr)
            ' An empty or missing dictionary leaves only the blank row.
            If _StatDedDic Is Nothing OrElse _StatDedDic.Count = 0 Then
                Exit Sub
            End If
            Dim s As KeyValuePair(Of String, GlobalServerCalls.StatDedProfile)
            Dim sp As GlobalServerCalls.StatDedProfile
            For Each s In _StatDedDic
                sp = s.Value
                dr = _dtStatDeds.NewRow
                dr("Value") = sp.SPNo
                ' For SPNo "12" and name "ABC   " the row shows "12 - ABC" and carries the value
                ' "12".
                dr("Description") = sp.SPNo & " - " & Trim(sp.SPName)
                _dtStatDeds.Rows.Add(dr)
            Next
            _dtStatDeds.AcceptChanges()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the same rows as PopulateStatDeds, with the same leading blank row, but ordered by
    ''' profile name through a second sorted dictionary.
    ''' </summary>
    Private Sub PopulateStatDedsSortedByDesc()
        Try
            Dim dr As DataRow
            Dim sdd As System.Collections.Generic.SortedDictionary(Of String, GlobalServerCalls.StatDedProfile) = New System.Collections.Generic.SortedDictionary(Of String, GlobalServerCalls.StatDedProfile)
            _dtStatDedsSortedByName = New DataTable
            Dim key As String = ""
            Dim c1 As New DataColumn
            c1.ColumnName = "Value"
            c1.DataType = Type.GetType("System.String")
            Dim c2 As New DataColumn
            c2.ColumnName = "Description"
            c2.DataType = Type.GetType("System.String")
            _dtStatDedsSortedByName.Columns.Add(c1)
            _dtStatDedsSortedByName.Columns.Add(c2)
            dr = _dtStatDedsSortedByName.NewRow
            dr("Value") = ""
            dr("Description") = ""
            _dtStatDedsSortedByName.Rows.Add(dr)
            If _StatDedDic Is Nothing OrElse _StatDedDic.Count = 0 Then
                Exit Sub
            End If
            'The dic's already sorted by SPNo ('cause that's the way we read them in)
            'We'll re-sort them by name:
            sdd.Clear()
            Dim s As KeyValuePair(Of String, GlobalServerCalls.StatDedProfile)
            Dim sp As GlobalServerCalls.StatDedProfile
            ' A duplicate key makes Add throw; this inner handler ends the loop there, so entries
            ' after it are left out while the earlier ones still reach the table.
            Try
                For Each s In _StatDedDic
                    sp = s.Value
                    ' Putting the name first makes the dictionary order follow the name; SPNo and
                    ' Seq follow so two profiles with the same name still get distinct keys,
                    ' ordered by number.
                    key = sp.SPName & sp.SPNo & sp.Seq
                    sdd.Add(key, sp)
                Next
            Catch ex As Exception

            End Try
            'We'll populate the DataTable from the sorted dic':
            For Each s In sdd
                sp = s.Value
                dr = _dtStatDedsSortedByName.NewRow
                dr("Value") = sp.SPNo
                dr("Description") = sp.SPNo & " - " & Trim(sp.SPName)
                _dtStatDedsSortedByName.Rows.Add(dr)
            Next
            _dtStatDedsSortedByName.AcceptChanges()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Validates the screen, builds a fresh entry from it, stores the entry and its pay types in
    ''' the control record's slot, and raises Commit. It returns False with a status message or
    ''' dialog when input is rejected.
    ''' </summary>
    Private Function ReturnData() As Boolean
        Try

            Dim CodeEntry As New GlobalServerCalls.RCAControlPRLCodeEntry
            ' The pseudocode is the only required field.
            If qcbPseudo.SelectedValue Is Nothing OrElse qcbPseudo.SelectedValue.ToString = "" Then
                DisplayStatus("Psuedocode is missing")
                Return False
            End If
            Dim SeqIndex As Integer = GetSeqIndex(_SeqNo)
            ' -1 means, in add mode, that every one of the 20 slots already has a pseudocode, and
            ' otherwise that the sequence number maps to no slot, as SeqNo 0 does.
            If SeqIndex = -1 Then
                If _mode = 2 Then
                    MessageBox.Show("Can't add another.  The code set is already full!", "Commit", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    Return False
                Else
                    MessageBox.Show("Code not found", "Commit", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1, "OK", "Yes", "No", "Cancel", "Abort", "Retry", "Ignore", 0, Nothing, ContentAlignment.TopLeft, ImageLayout.Center)
                    Return False
                End If
            End If
            With CodeEntry
                If _mode = 2 Then
                    ' In add mode the slot found decides the number: the first empty slot at index
                    ' 3 becomes SeqNo 4.
                    .PtSeqNo = SeqIndex + 1
                Else
                    .PtSeqNo = _SeqNo
                End If
                ' Only the first six characters of the selected pseudocode value are stored as the
                ' code.
                Dim PC As String = Mid(qcbPseudo.SelectedValue.ToString, 1, 6)
                Dim LT As String = Mid(qcbPseudo.SelectedValue.ToString, 10, 2)
                Dim PT As String = Mid(qcbPseudo.SelectedValue.ToString, 13, 2)
                Dim PS As String = Mid(qcbPseudo.SelectedValue.ToString, 16, 2)
                .PyPseudoCode = PC
                ' Only non-blank profile selections are copied; the rest keep whatever a new entry
                ' holds.
                If Not qcbStatDed1.SelectedValue Is Nothing AndAlso Trim(qcbStatDed1.SelectedValue.ToString) <> "" Then
                    .PtStatDedProfile1 = Trim(qcbStatDed1.SelectedValue.ToString)
                End If
                If Not qcbStatDed2.SelectedValue Is Nothing AndAlso Trim(qcbStatDed2.SelectedValue.ToString) <> "" Then
                    .PtStatDedProfile2 = Trim(qcbStatDed2.SelectedValue.ToString)
                End If
                If Not qcbStatDed3.SelectedValue Is Nothing AndAlso Trim(qcbStatDed3.SelectedValue.ToString) <> "" Then
                    .PtStatDedProfile3 = Trim(qcbStatDed3.SelectedValue.ToString)
                End If
                If Not qcbStatDed4.SelectedValue Is Nothing AndAlso Trim(qcbStatDed4.SelectedValue.ToString) <> "" Then
                    .PtStatDedProfile4 = Trim(qcbStatDed4.SelectedValue.ToString)
                End If
                .PtUserNote = Trim(qtbUserNote.Text)
                Dim sng As String = qmbRetBase.FormattedValue
                ' Text that does not parse leaves the amount at 0, which passes the maximum check.
                Double.TryParse(sng, .PtMaxPayRate)
                ' For a MaxAmount of 1000 and an entry of 1200 the status reads "Ret Base maximum
                ' is $1,000.00", and nothing has been written to the control record yet.
                If .PtMaxPayRate > qmbRetBase.MaxAmount Then
                    DisplayStatus("Ret Base maximum is $" & Format(qmbRetBase.MaxAmount, "#,##0.00"))
                    Return False
                End If
                sng = qmbEarnings.FormattedValue
                Double.TryParse(sng, .PtMaxEarnings)
                If .PtMaxEarnings > qmbEarnings.MaxAmount Then
                    DisplayStatus("Earnings maximum is $" & Format(qmbEarnings.MaxAmount, "#,##0.00"))
                    Return False
                End If
                ' Writes happen only after all checks pass; the code entry and its pay-type entry
                ' use the same slot index.
                _CodeEntry = CodeEntry
                _ControlRec.RCACONTROLPRLCodeTable(SeqIndex) = _CodeEntry
                _ControlRec.RCACONTROLPRLCodeTable.PseudoCodeEntry(SeqIndex) = GetPayTypesForPseudo()
                RaiseEvent Commit(CodeEntry, CodeEntry.PtSeqNo)
                ' After the first add the form switches to change mode on the new number, so a
                ' second save rewrites that slot instead of claiming another empty one.
                If _mode = 2 Then
                    _SeqNo = .PtSeqNo
                    _mode = CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
                    DisplayMode(_mode)
                End If

            End With

        Catch ex As Exception
            ' Exceptions come back only as a False result, with no message.
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sets the form icon and gives each menu item and its matching toolbar button a shared icon
    ''' key.
    ''' </summary>
    Private Sub SetupMenuIcons()
        Me.Icon = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.GetTELTANORIcon("icoCONTACT24")
        SetupMenuAndButton(tsmSave, tsbSave, "icoDISJ24", Nothing)
        SetupMenuAndButton(tsmSaveClose, tsbSaveClose, "icoFLOPPY_RETURN24", Nothing)
        SetupMenuAndButton(tsmPrintForm, tsbPrintForm, "icoPRINTSCREEN24", Nothing)
        SetupMenuAndButton(tsmClearScreen, tsbClearScreen, "icoERASE24", Nothing)
        SetupMenuAndButton(tsmClose, tsbClose, "icoEXITS24", Nothing)
        SetupMenuAndButton(tsmSortListsByCode, tsbSortListsByCode, "icoSORTCODEAS24", Nothing)
        SetupMenuAndButton(tsmSortListsByName, tsbSortListsByName, "icoSORTNAMEAS24", Nothing)
    End Sub

    ''' <summary>
    ''' Creates the strip manager and adds the panel used by Dirty; the rest of the form reaches the
    ''' strips only through _SSManager.
    ''' </summary>
    Private Sub SetUpStatusStrips()

        _SSManager = New TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, True, False, True, True, True, CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.TELTANORStatusStripMode), CType(1, TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE))
        Try
            ' The new item is named DirtyPanel so Dirty can find it by key. If any step here
            ' throws, the panel may stay unnamed and the Dirty marker is not shown.
            Dim NewItem As ToolStripItem = _SSManager.UpperStatusStrip.Items.Add("")
            TryCast(NewItem, ToolStripStatusLabel).BorderSides = ToolStripStatusLabelBorderSides.All
            TryCast(NewItem, ToolStripStatusLabel).BorderStyle = Border3DStyle.SunkenInner
            NewItem.DisplayStyle = ToolStripItemDisplayStyle.Text
            NewItem.Name = "DirtyPanel"
            NewItem.AutoSize = True
            NewItem.Font = New Font("Tahoma", 8.25, FontStyle.Bold)
            _SSManager.UpperStatusStrip.Items.Add(NewItem)
        Catch ex As Exception
        End Try
        ' The mode panel starts at "Change"; Load replaces it through DisplayMode once the caller
        ' supplies the mode.
        _SSManager.DataAccessModePanel.Text = "Change"


        ' The progress bar is set up as a hidden marquee; nothing else in the form changes it.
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
        _SSManager.LowerStatusStrip.BackColor = Color.FromArgb(181, 207, 248)
        _SSManager.UpperStatusStrip.BackColor = Color.FromArgb(181, 207, 248)

    End Sub

    ''' <summary>
    ''' Mode 2 shows "Add", 1 "Change", 3 "Extend" and 0 "Inspect"; any other value leaves the panel
    ''' text unchanged.
    ''' </summary>
    Private Sub DisplayMode(ByVal theMode As TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations.DATA_FORM_MODE)
        Try
            If theMode = 2 Then
                _SSManager.DataAccessModePanel.Text = "Add"
            ElseIf theMode = 1 Then
                _SSManager.DataAccessModePanel.Text = "Change"
            ElseIf theMode = 3 Then
                _SSManager.DataAccessModePanel.Text = "Extend"
            ElseIf theMode = 0 Then
                _SSManager.DataAccessModePanel.Text = "Inspect"
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Logging and display run in separate handlers, so a logging failure still lets the message
    ''' reach the status strip. Before the strips exist, only the log is written.
    ''' </summary>
    Public Sub DisplayStatus(ByVal message As String)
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
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Resetting the selections to -1 raises the combos' change handlers, which re-enable the save
    ''' commands.
    ''' </summary>
    Private Sub tsmClearEditFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClearScreen.Click, tsbClearScreen.Click
        Try

            qcbPseudo.SelectedIndex = -1
            qcbStatDed1.SelectedIndex = -1
            qcbStatDed2.SelectedIndex = -1
            qcbStatDed3.SelectedIndex = -1
            qcbStatDed4.SelectedIndex = -1

            qmbRetBase.ClipText = "0"
            qmbEarnings.ClipText = "0"
            qtbUserNote.Clear()
            ' Dirty becomes True only when the form is in mode 1.
            Dirty = _mode = 1

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Swaps all four profile combos between code order and name order and keeps their current
    ''' selections.
    ''' </summary>
    Private Sub tsmSortListsBy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSortListsByCode.Click, tsmSortListsByName.Click, tsbSortListsByCode.Click, tsbSortListsByName.Click
        Try
            ' The order comes from the sender's Name: items whose name contains "Name" choose name
            ' order, and the rest choose code order.
            Dim DoSortByDescription As Boolean = CType(sender, System.Windows.Forms.ToolStripItem).Name.Contains("Name")
            Dim SelectedBond As String = ""
            ' Selections are saved before rebinding because a new DataSource resets each combo's
            ' selection.
            Dim StatDed1 As String = ""
            If Not Me.qcbStatDed1.SelectedValue Is Nothing Then
                StatDed1 = Me.qcbStatDed1.SelectedValue.ToString
            End If
            Dim StatDed2 As String = ""
            If Not Me.qcbStatDed2.SelectedValue Is Nothing Then
                StatDed2 = Me.qcbStatDed2.SelectedValue.ToString
            End If
            Dim StatDed3 As String = ""
            If Not Me.qcbStatDed3.SelectedValue Is Nothing Then
                StatDed3 = Me.qcbStatDed3.SelectedValue.ToString
            End If
            Dim StatDed4 As String = ""
            If Not Me.qcbStatDed4.SelectedValue Is Nothing Then
                StatDed4 = Me.qcbStatDed4.SelectedValue.ToString
            End If
            Dim BND As String = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(Trim(Mid(SelectedBond, 1, 6)), 6, " "c, True)
            ' Enabling only the opposite commands keeps the user from reapplying the order already
            ' shown.
            If DoSortByDescription Then
                Me.tsmSortListsByName.Enabled = False
                Me.tsmSortListsByCode.Enabled = True
                Me.tsbSortListsByName.Enabled = False
                Me.tsbSortListsByCode.Enabled = True
                ' Each combo again gets its own copy so their selections stay independent.
                Me.qcbStatDed1.DataSource = _dtStatDedsSortedByName.Copy
                Me.qcbStatDed2.DataSource = _dtStatDedsSortedByName.Copy
                Me.qcbStatDed3.DataSource = _dtStatDedsSortedByName.Copy
                Me.qcbStatDed4.DataSource = _dtStatDedsSortedByName.Copy
            Else
                Me.tsmSortListsByCode.Enabled = False
                Me.tsmSortListsByName.Enabled = True
                Me.tsbSortListsByCode.Enabled = False
                Me.tsbSortListsByName.Enabled = True
                Me.qcbStatDed1.DataSource = _dtStatDeds.Copy
                Me.qcbStatDed2.DataSource = _dtStatDeds.Copy
                Me.qcbStatDed3.DataSource = _dtStatDeds.Copy
                Me.qcbStatDed4.DataSource = _dtStatDeds.Copy
            End If
            ' Restoring by value finds the same profile at its new position; a blank value leaves
            ' the combo where rebinding put it.
            If Trim(StatDed1) <> "" Then
                Me.qcbStatDed1.SelectedValue = StatDed1
            End If
            If Trim(StatDed2) <> "" Then
                Me.qcbStatDed2.SelectedValue = StatDed2
            End If
            If Trim(StatDed3) <> "" Then
                Me.qcbStatDed3.SelectedValue = StatDed3
            End If
            If Trim(StatDed4) <> "" Then
                Me.qcbStatDed4.SelectedValue = StatDed4
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The save commands are disabled during the save so a second click cannot submit twice. They
    ''' come back only on failure, and the form closes on success.
    ''' </summary>
    Private Sub tsbSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSaveClose.Click, tsbSaveClose.Click
        tsmSave.Enabled = False
        tsbSave.Enabled = False
        tsmSaveClose.Enabled = False
        tsbSaveClose.Enabled = False

        If ReturnData() = False Then
            tsmSave.Enabled = True
            tsbSave.Enabled = True
            tsmSaveClose.Enabled = True
            tsbSaveClose.Enabled = True
            Exit Sub
        End If
        DisplayStatus("Save succeeded")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Maps a sequence number to a 0-based slot index in the 20-entry table, or to -1 when no slot
    ''' fits.
    ''' </summary>
    Private Function GetSeqIndex(ByVal seqno As Integer) As Integer
        ' Starting at -1 means an exception, or a full table in add mode, still yields -1.
        GetSeqIndex = -1
        Dim cd As GlobalServerCalls.RCAControlPRLCodeEntry
        Try

            ' Outside add mode the slot is the number minus one: SeqNo 1 gives index 0, and SeqNo
            ' 0 gives -1.
            If _mode <> 2 AndAlso seqno >= 0 Then
                Return seqno - 1
            End If
            ' In add mode the number is ignored and the first slot with a blank or missing
            ' pseudocode is returned.
            For i As Integer = 0 To 19
                cd = _ControlRec.RCACONTROLPRLCodeTable(i)
                If _mode = 2 Then
                    If GetSeqIndex = -1 Then
                        If cd.PyPseudoCode Is Nothing OrElse Trim(cd.PyPseudoCode) = "" Then
                            Return i
                        End If
                    End If
                    Continue For
                End If
                If seqno >= 1 AndAlso seqno <= 20 AndAlso cd.PtSeqNo = seqno Then
                    Return i
                End If
            Next
            Return GetSeqIndex
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Sets the caption on every paint, so it follows the current value of GetDistrictString.
    ''' </summary>
    Private Sub frmCARTCTLEdit_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        TELTANORSystem.TELTANORNetBase.CoreRoutines.SetupFormCaption(Me, "Edit Retirement Control", GetDistrictString(), "TELTANOR/OASIS")
    End Sub

    ''' <summary>
    ''' Works like save-and-close, but the form stays open; after a success the commands stay
    ''' disabled until a field edit re-enables them.
    ''' </summary>
    Private Sub tsmSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmSave.Click, tsbSave.Click
        tsmSave.Enabled = False
        tsbSave.Enabled = False
        tsmSaveClose.Enabled = False
        tsbSaveClose.Enabled = False
        If ReturnData() = False Then
            tsmSave.Enabled = True
            tsbSave.Enabled = True
            tsmSaveClose.Enabled = True
            tsbSaveClose.Enabled = True
            Exit Sub
        End If
        DisplayStatus("Save succeeded")
    End Sub

    Private Sub tsmPrintForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPrintForm.Click, tsbPrintForm.Click
        PrintForm(Me, True, True, "")
    End Sub

    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any change, clearing included, re-enables the save commands and empties the pay-type boxes
    ''' before they are refilled.
    ''' </summary>
    Private Sub qcbPseudo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qcbPseudo.SelectedIndexChanged
        tsmSave.Enabled = True
        tsbSave.Enabled = True
        tsmSaveClose.Enabled = True
        tsbSaveClose.Enabled = True
        Me.ClearPayTypes()
        ' While the list is being rebound, only the clearing above happens.
        If _LoadingPseudoCodes Then Exit Sub
        Dim dt As DataTable = TryCast(qcbPseudo.DataSource, DataTable)
        If dt Is Nothing Then Exit Sub
        ' The count message repeats the one PopulatePseudecodesByRetsys shows for the same table.
        If dt.Rows.Count = 0 Then
            DisplayStatus("No Pseudocodes are defined for Retirement System '" & _CurrentRS & "'")
            Exit Sub
        ElseIf dt.Rows.Count = 1 Then
            DisplayStatus(dt.Rows.Count.ToString & " Pseudocode is defined for Retirement System '" & _CurrentRS & "'")
        Else
            DisplayStatus(dt.Rows.Count.ToString & " Pseudocodes are defined for Retirement System '" & _CurrentRS & "'")
        End If
        Dim dr As DataRow
        If Not qcbPseudo.SelectedValue Is Nothing AndAlso qcbPseudo.SelectedValue.ToString.Trim <> "" Then
            Dim lastcat As String = qcbPseudo.SelectedValue.ToString
            ' Pay types come from the selected row, so its ListType and PayType1 to PayType20
            ' columns must exist. A missing column stops filling at that box.
            dr = TryCast(qcbPseudo.SelectedItem, DataRowView).Row
            If dr Is Nothing Then Exit Sub
            Try
                Me.qtbListType.Text = Trim(dr("ListType").ToString)
                Me.qtbPayType1.Text = dr("PayType1").ToString
                Me.qtbPayType2.Text = dr("PayType2").ToString
                Me.qtbPayType3.Text = dr("PayType3").ToString
                Me.qtbPayType4.Text = dr("PayType4").ToString
                Me.qtbPayType5.Text = dr("PayType5").ToString
                Me.qtbPayType6.Text = dr("PayType6").ToString
                Me.qtbPayType7.Text = dr("PayType7").ToString
                Me.qtbPayType8.Text = dr("PayType8").ToString
                Me.qtbPayType9.Text = dr("PayType9").ToString
                Me.qtbPayType10.Text = dr("PayType10").ToString
                Me.qtbPayType11.Text = dr("PayType11").ToString
                Me.qtbPayType12.Text = dr("PayType12").ToString
                Me.qtbPayType13.Text = dr("PayType13").ToString
                Me.qtbPayType14.Text = dr("PayType14").ToString
                Me.qtbPayType15.Text = dr("PayType15").ToString
                Me.qtbPayType16.Text = dr("PayType16").ToString
                Me.qtbPayType17.Text = dr("PayType17").ToString
                Me.qtbPayType18.Text = dr("PayType18").ToString
                Me.qtbPayType19.Text = dr("PayType19").ToString
                Me.qtbPayType20.Text = dr("PayType20").ToString
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Rebinds the pseudocode combo to the codes for _CurrentRS and reports how many there are.
    ''' </summary>
    Private Sub PopulatePseudecodesByRetsys()
        ClearPayTypes()
        ' A blank or Nothing system code counts as empty here, so the combo keeps its old binding
        ' and only a prompt is shown.
        If _CurrentRS = "" Then
            DisplayStatus("Please choose a Memb Code")
            Exit Sub
        End If
        Try
            _LoadingPseudoCodes = True
            ' The flag is raised before unbinding so the change events from rebinding don't fill
            ' pay types; Finally lowers it on every path.
            qcbPseudo.DataSource = Nothing
            ' The system code is normalized to two characters with '0' as the fill character, and
            ' the result is kept in _CurrentRS for later messages.
            _CurrentRS = TELTANORSystem.TELTANORNetBase.CoreRoutines.GetFixedLengthString(_CurrentRS, 2, "0"c, False)
            If modGlobal._RCAPseudocodeDic Is Nothing Then
                modGlobal.PopulatePseudocodes(True, "")
            End If
            Dim dt As DataTable = GetPseudocodesForCurrentRetsys(_CurrentRS)
            If dt Is Nothing Then Exit Sub
            ' With no rows the combo stays unbound, so no pseudocode can be chosen and saving
            ' stops at the missing-pseudocode check.
            If dt.Rows.Count = 0 Then
                DisplayStatus("No Pseudocodes are defined for Retirement System '" & _CurrentRS & "'")
                Exit Sub
            ElseIf dt.Rows.Count = 1 Then
                DisplayStatus(dt.Rows.Count.ToString & " Pseudocode is defined for Retirement System '" & _CurrentRS & "'")
            Else
                DisplayStatus(dt.Rows.Count.ToString & " Pseudocodes are defined for Retirement System '" & _CurrentRS & "'")
            End If
            qcbPseudo.DataSource = dt
            qcbPseudo.DisplayMember = "Description"
            ' ReturnData reads SelectedValue from this column and stores its first six characters.
            qcbPseudo.ValueMember = "Pseudocode"
            ' The combo starts with no pseudocode chosen; Load then selects the stored one.
            qcbPseudo.SelectedIndex = -1
        Catch ex As Exception

        Finally
            _LoadingPseudoCodes = False
        End Try

    End Sub

    ''' <summary>
    ''' Empties the list-type box and all 20 pay-type boxes.
    ''' </summary>
    Private Sub ClearPayTypes()
        Try
            qtbListType.Clear()
            qtbPayType1.Clear()
            qtbPayType2.Clear()
            qtbPayType3.Clear()
            qtbPayType4.Clear()
            qtbPayType5.Clear()
            qtbPayType6.Clear()
            qtbPayType7.Clear()
            qtbPayType8.Clear()
            qtbPayType9.Clear()
            qtbPayType10.Clear()
            qtbPayType11.Clear()
            qtbPayType12.Clear()
            qtbPayType13.Clear()
            qtbPayType14.Clear()
            qtbPayType15.Clear()
            qtbPayType16.Clear()
            qtbPayType17.Clear()
            qtbPayType18.Clear()
            qtbPayType19.Clear()
            qtbPayType20.Clear()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds the pay-type entry stored beside a saved code entry from the selected pseudocode row.
    ''' It returns Nothing when the combo has no table or the table has no rows.
    ''' </summary>
    Private Function GetPayTypesForPseudo() As GlobalServerCalls.RCAControlPseudoCodeEntry
        Dim dt As DataTable = TryCast(qcbPseudo.DataSource, DataTable)
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            Return Nothing
        End If
        Dim PcdEntry As New GlobalServerCalls.RCAControlPseudoCodeEntry
        Dim dr As DataRow
        dr = TryCast(qcbPseudo.SelectedItem, DataRowView).Row
        ' PcRetEdits receives the displayed text from its tenth character on.
        Dim pcodedesc As String = Mid(qcbPseudo.Text, 10)
        If dr Is Nothing Then Return PcdEntry
        ' If a column read throws, the entry is returned with only the fields set before it.
        Try
            PcdEntry.PcListType = dr("ListType").ToString
            PcdEntry.PcPayType1 = dr("PayType1").ToString
            PcdEntry.PcPayType2 = dr("PayType2").ToString
            PcdEntry.PcPayType3 = dr("PayType3").ToString
            PcdEntry.PcPayType4 = dr("PayType4").ToString
            PcdEntry.PcPayType5 = dr("PayType5").ToString
            PcdEntry.PcPayType6 = dr("PayType6").ToString
            PcdEntry.PcPayType7 = dr("PayType7").ToString
            PcdEntry.PcPayType8 = dr("PayType8").ToString
            PcdEntry.PcPayType9 = dr("PayType9").ToString
            PcdEntry.PcPayType10 = dr("PayType10").ToString
            PcdEntry.PcPayType11 = dr("PayType11").ToString
            PcdEntry.PcPayType12 = dr("PayType12").ToString
            PcdEntry.PcPayType13 = dr("PayType13").ToString
            PcdEntry.PcPayType14 = dr("PayType14").ToString
            PcdEntry.PcPayType15 = dr("PayType15").ToString
            PcdEntry.PcPayType16 = dr("PayType16").ToString
            PcdEntry.PcPayType17 = dr("PayType17").ToString
            PcdEntry.PcPayType18 = dr("PayType18").ToString
            PcdEntry.PcPayType19 = dr("PayType19").ToString
            PcdEntry.PcPayType20 = dr("PayType20").ToString
            PcdEntry.PcRetEdits = pcodedesc
        Catch ex As Exception

        End Try
        Return PcdEntry
    End Function


    ''' <summary>
    ''' A change in any of the four profile combos re-enables the save commands.
    ''' </summary>
    Private Sub qcbStatDed1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles qcbStatDed1.SelectedIndexChanged, qcbStatDed2.SelectedIndexChanged, qcbStatDed3.SelectedIndexChanged, qcbStatDed4.SelectedIndexChanged
        tsmSave.Enabled = True
        tsbSave.Enabled = True
        tsmSaveClose.Enabled = True
        tsbSaveClose.Enabled = True
    End Sub

    ''' <summary>
    ''' Editing either amount or the note re-enables the save commands.
    ''' </summary>
    Private Sub qmbRetBase_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qmbRetBase.TextChanged, qmbEarnings.TextChanged, qtbUserNote.TextChanged
        tsmSave.Enabled = True
        tsbSave.Enabled = True
        tsmSaveClose.Enabled = True
        tsbSaveClose.Enabled = True
    End Sub

    Private Sub ListPseudos()
        Dim s As KeyValuePair(Of String, TELTANORSystem.Databases.RETSYS.M_RCA_PSEUDOCODE)
        Try
            For Each s In _RCAPseudocodeDic

            Next
        Catch ex As Exception

        End Try
    End Sub

End Class
