' Handles record navigation through the employee pool, turns controls on or off from the user's
' security flags, builds the name and district dropdown menus, and loads Retirement Master records
' from the server. Each navigation method offers to save unsaved changes, finds the current
' employee in EmployeeLoader.EmployeePoolArray, then sets CurrentEmployee and calls DisplayData.
' Retirement Master loads put search parameters on the shared _RetMaster object, attach a handler
' that removes itself on NotifyGetRecordsDone, and call GetRecords. GetRetMaster then pumps events
' until its handler clears _IsSearching and _IsProcessing. GetData keeps _InitialLoad set while
' loading so that DistrictChange ignores menu clicks, and it refreshes control states last.
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.RETSYS
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Partial Public Class frmPERSEmpInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles transfering to the previous employee record
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowPreviousEmployee()
        ' The whole move is inside a try with an empty catch, so any exception, including one from
        ' SaveData or DisplayData, leaves the form where it is with no message.
        Try
            Dim currentIndex As Integer
            Dim newIndex As Integer

            ' The save prompt is skipped in add mode. Otherwise Cancel stops the move, Yes saves
            ' and stops if the save fails, and No moves on without saving.
            If Mode <> DATA_FORM_MODE.AddMode AndAlso IsDirty() Then
                Dim result As DialogResult = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If result = DialogResult.Cancel Then
                    Exit Sub
                End If

                If result = DialogResult.Yes Then
                    If SaveData() = False Then Exit Sub
                End If
            End If

            ' Both indices start at -1, so a lookup that fails or throws below leaves currentIndex
            ' negative and ends the method.
            currentIndex = -1
            newIndex = -1

            If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
                Try
                    ' Whether a match is found depends on the Equals behaviour of the pool's
                    ' element type, because the value searched for is built from _CurrentEmployee
                    ' by Employee.FromStructure. An exception is swallowed and leaves -1.
                    currentIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
                Catch ex As Exception

                End Try

                If currentIndex < 0 Then
                    Exit Sub
                End If

                ' Index 0 is the first record, so there is no previous one. For example,
                ' currentIndex 3 moves to 2, while 0 exits.
                If currentIndex = 0 Then
                    Exit Sub
                End If

                newIndex = currentIndex - 1
            Else
                Exit Sub
            End If

            If newIndex >= 0 Then
                ' The pool entry at the new position becomes the current employee, and DisplayData
                ' refreshes the form from it.
                CurrentEmployee = EDFromEmployeePoolArray(newIndex)
                DisplayData()
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles transferring to the last employee record in the master file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowLastEmployee()
        Try

            Dim currentIndex As Integer
            Dim newIndex As Integer

            If Mode <> DATA_FORM_MODE.AddMode AndAlso IsDirty() Then
                Dim result As DialogResult = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If result = DialogResult.Cancel Then
                    Exit Sub
                End If

                If result = DialogResult.Yes Then
                    If SaveData() = False Then Exit Sub
                End If
            End If

            currentIndex = -1
            newIndex = -1

            If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
                Try
                    currentIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
                Catch ex As Exception

                End Try

                If currentIndex < 0 Then
                    Exit Sub
                End If

                ' Already on the last record. With a pool of 10, currentIndex 9 exits, while any
                ' index from 0 to 8 jumps straight to 9.
                If currentIndex >= EmployeeLoader.EmployeePoolArray.Length - 1 Then
                    Exit Sub
                End If


                newIndex = EmployeeLoader.EmployeePoolArray.Length - 1
            Else
                Exit Sub
            End If

            If newIndex >= 0 Then
                CurrentEmployee = EDFromEmployeePoolArray(newIndex)
                DisplayData()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles transferring to the next employee record in the master file
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowNextEmployee()
        Try

            Dim currentIndex As Integer
            Dim newIndex As Integer

            If Mode <> DATA_FORM_MODE.AddMode AndAlso IsDirty() Then
                Dim result As DialogResult = MessageBox.Show("You have unsaved changes on this item. Do you want to save them before closing?", "Save Dialog", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If result = DialogResult.Cancel Then
                    Exit Sub
                End If

                If result = DialogResult.Yes Then
                    If SaveData() = False Then Exit Sub
                End If
            End If

            currentIndex = -1
            newIndex = -1

            If Not EmployeeLoader.EmployeePoolArray Is Nothing Then
                Try
                    currentIndex = Array.IndexOf(EmployeeLoader.EmployeePoolArray, Employee.FromStructure(_CurrentEmployee))
                Catch ex As Exception

                End Try

                If currentIndex < 0 Then
                    Exit Sub
                End If

                ' With a pool of 10, currentIndex 4 moves to 5, and 9 (the last record) exits.
                If currentIndex >= EmployeeLoader.EmployeePoolArray.Length - 1 Then
                    Exit Sub
                End If


                newIndex = currentIndex + 1
            Else
                Exit Sub
            End If

            If newIndex >= 0 Then
                CurrentEmployee = EDFromEmployeePoolArray(newIndex)
                DisplayData()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the server has a cross-reference for id with a non-null PxrfPersId
    ''' whose SSN differs from the current employee's. A current employee with no SSN, no record, or
    ''' a null person id all count as no conflict.
    ''' </summary>
    Private Function XRefExistsForOtherEmp(ByVal id As String) As Boolean

        Dim xrefrec As GlobalServerCalls.DPERSIDXREF

        If CurrentEmployee.SSN Is Nothing Then
            Return False
        End If


        xrefrec = GlobalServerCalls.GetDPERSIDXREF_BY_XREF(EntryPoint._MySocketProxy, id)

        If xrefrec Is Nothing Then
            Return False
        End If

        With xrefrec.Value
            If .PxrfPersId Is Nothing Then
                Return False
            End If

            ' A matching SSN means the id already belongs to this employee, so it is not held by
            ' another employee.
            If CurrentEmployee.SSN = .PxrfSsn Then
                Return False
            End If
        End With

        Return True

    End Function

    Private Sub EnableDisableFields()

        ' Only the save buttons are set in both directions here. The other controls below are only
        ' ever disabled or made read-only by this method.
        If Not UserSecurityManager.USERSEC_RCAPERS.ScreenUpdateable Then
            'Disable Save
            tsbSave.Enabled = False
            tsbSaveClose.Enabled = False
            tsmSave.Enabled = False
            tsmSaveClose.Enabled = False
        Else
            'Enable Save and Save and Close
            tsbSave.Enabled = True
            tsbSaveClose.Enabled = True
            tsmSave.Enabled = True
            tsmSaveClose.Enabled = True
        End If

        ' Users limited to one district cannot change the Retirement Master district.
        If Not UserSecurityManager.USERSEC_RCAPERS.MutliDistrict Then
            qcbRetMastDist.Enabled = False
            qcbRetMastDist.Editable = False
        End If

        If Not UserSecurityManager.USERSEC_RCAPERS.RetMasterUpdateable Then
            qtxtActLName.Enabled = False
            qtxtActFName.Enabled = False
            qtxtActMidInit.Enabled = False

        End If

        If Not UserSecurityManager.USERSEC_RCAPERS.MyCalPERSRetMasterUpdateable Then
            grdRetMaster.ReadOnly = True
        End If

        ' The empty catch leaves the grid buttons in whatever state they had if reading the grid
        ' fails.
        Try
            If Not UserSecurityManager.USERSEC_RCAPERS.MyCalPERSRetMasterUpdateable Then
                tsbDeleteRow.Enabled = False
                tsbAddRow.Enabled = False
            Else

                ' Delete is offered only when the grid has rows. This check only takes effect when
                ' EnableDisableFields runs again.
                If grdRetMaster.RowCount > 0 Then
                    tsbDeleteRow.Enabled = True
                Else
                    tsbDeleteRow.Enabled = False
                End If

                ' A RowCount of 35 still enables Add, so the grid can reach 36 rows before Add
                ' turns off.
                If grdRetMaster.RowCount > 35 Then
                    tsbAddRow.Enabled = False
                Else
                    tsbAddRow.Enabled = True
                End If

            End If
        Catch ex As Exception

        End Try

        If Not UserSecurityManager.USERSEC_RCAPERS.PERSIDUpdateable Then
            qtbId.Enabled = False
        End If

        If Not UserSecurityManager.USERSEC_RCAPERS.RetMasterUpdateable Then
            grdDetails.ReadOnly = True
        End If

        Try

            If Not UserSecurityManager.USERSEC_RCAPERS.RetMasterUpdateable Then
                tsbDeleteRowAppID.Enabled = False
                tsbAddRowAppID.Enabled = False
            Else

                If grdDetails.RowCount > 0 Then
                    tsbDeleteRowAppID.Enabled = True
                Else
                    tsbDeleteRowAppID.Enabled = False
                End If

                ' The same rule applies to grdDetails: 19 rows still allow Add, and 20 disable it.
                If grdDetails.RowCount > 19 Then
                    tsbAddRowAppID.Enabled = False
                Else
                    tsbAddRowAppID.Enabled = True
                End If

            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles displaying the names to choose from on the Available Names Dropdown
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateAvailableNames()
        Dim PersMasterRecordName As Names
        Dim RetMasterName As Names
        Dim tsmi As ToolStripMenuItem
        Dim tsmi1 As ToolStripMenuItem

        Try

            ' The menu is rebuilt from scratch on each call. Each item's Tag holds the Names
            ' object that HandleNameChange copies into the grid.
            tsbAvailableNames.DropDownItems.Clear()

            'Load Personnel Master Name
            PersMasterRecordName = New Names(_CurrentEmployee.LName, _CurrentEmployee.FName, _CurrentEmployee.MName)
            tsmi = CType(tsbAvailableNames.DropDownItems.Add(PersMasterRecordName.FormattedNames("PP"), Nothing, AddressOf Me.HandleNameChange), System.Windows.Forms.ToolStripMenuItem)
            tsmi.Tag = PersMasterRecordName
            tsmi.Name = "Menu1"

            Dim rmLname As String = ""
            Dim rmFname As String = ""
            Dim rmMName As String = ""
            GetRetirementNames(rmLname, rmFname, rmMName)

            ' An empty last name means GetRetirementNames found no active record, so only the
            ' personnel master entry is offered.
            If rmLname = "" Then Exit Sub
            RetMasterName = New Names(rmLname, rmFname, rmMName)
            tsmi1 = CType(tsbAvailableNames.DropDownItems.Add(RetMasterName.FormattedNames("RM"), Nothing, AddressOf Me.HandleNameChange), System.Windows.Forms.ToolStripMenuItem)
            tsmi1.Tag = RetMasterName
            tsmi1.Name = "Menu2"

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Copies the chosen menu entry's Names into the selected Retirement Master grid row. It does
    ''' nothing without MyCalPERS update rights, or when no row is selected (RowIndex below 0).
    ''' </summary>
    Private Sub HandleNameChange(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tsmi As System.Windows.Forms.ToolStripMenuItem
        Dim tsName As Names

        Try

            If Not UserSecurityManager.USERSEC_RCAPERS.MyCalPERSRetMasterUpdateable Then
                Exit Sub
            End If

            If grdRetMaster.RowIndex < 0 Then
                Exit Sub
            End If

            tsmi = TryCast(sender, ToolStripMenuItem)
            If tsmi Is Nothing Then
                Exit Sub
            End If

            tsName = CType(tsmi.Tag, Names)
            ' Columns CLastName, CFirstName and CMiddleName of the grid receive last, first and middle name, in that order.
            grdRetMaster.SetCellValue(CLastName, grdRetMaster.RowIndex, tsName.lname)
            grdRetMaster.SetCellValue(CFirstName, grdRetMaster.RowIndex, tsName.fname)
            grdRetMaster.SetCellValue(CMiddleName, grdRetMaster.RowIndex, tsName.mname)

            tsName = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles displaying the Districts on the Available Districts Dropdown
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PopulateDistricts()
        Dim tsmi As ToolStripMenuItem
        Dim districtNo As String

        Try

            tsbDistrict.DropDownItems.Clear()

            ' Single-district users get only their own district. Multi-district users get each
            ' dictionary district that IsDistrictAllowed accepts. Numbers are padded to two
            ' digits, so "5" becomes "05", which is used as the text, the Tag and the item name
            ' "Menu05".
            If Not UserSecurityManager.USERSEC_RCAPERS.MutliDistrict Then
                districtNo = TELTANORClass.UserDiNo
                tsmi = CType(tsbDistrict.DropDownItems.Add(districtNo.PadLeft(2, "0"c), Nothing, AddressOf Me.DistrictChange), System.Windows.Forms.ToolStripMenuItem)
                tsmi.Tag = districtNo.PadLeft(2, "0"c)
                tsmi.Name = "Menu" & districtNo.PadLeft(2, "0"c)
            Else
                For Each districtKvp As KeyValuePair(Of String, IMasterfileRetriever) In _DistrictsDictionary
                    If IsDistrictAllowed(districtKvp.Key) Then
                        ' A dictionary value that is not a PERPAY.DISTRICT makes CType throw, and
                        ' the empty catch ends the loop with the menu only partly filled.
                        districtNo = CType(districtKvp.Value, PERPAY.DISTRICT).No
                        tsmi = CType(tsbDistrict.DropDownItems.Add(districtNo.PadLeft(2, "0"c), Nothing, AddressOf Me.DistrictChange), System.Windows.Forms.ToolStripMenuItem)
                        tsmi.Tag = districtNo.PadLeft(2, "0"c)
                        tsmi.Name = "Menu" & districtNo.PadLeft(2, "0"c)
                    End If
                Next
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' During GetData, _InitialLoad makes clicks do nothing. Otherwise the padded district in the
    ''' Tag becomes _CurrentAppIDDist, GetApptID reloads, and control states are recomputed
    ''' afterwards.
    ''' </summary>
    Private Sub DistrictChange(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim tsmi As System.Windows.Forms.ToolStripMenuItem

        Try

            If _InitialLoad Then
                Exit Sub
            End If

            tsmi = TryCast(sender, ToolStripMenuItem)
            If tsmi Is Nothing Then
                Exit Sub
            End If

            _CurrentAppIDDist = DirectCast(tsmi.Tag, String)
            GetApptID()
            EnableDisableFields()


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the existing names from the Retirement Master records
    ''' </summary>
    ''' <param name="lname">The last name</param>
    ''' <param name="fname">The first name</param>
    ''' <param name="mname">The middle name</param>
    ''' <remarks></remarks>
    Private Sub GetRetirementNames(ByRef lname As String, ByRef fname As String, ByRef mname As String)

        ' The outputs are reset first, so callers get empty strings when _RetMasters is Nothing or
        ' no record has status "A". The comparison is exact and untrimmed, and only the first
        ' active record is used.
        lname = ""
        fname = ""
        mname = ""

        If _RetMasters Is Nothing Then
            Exit Sub
        End If

        For Each rRec As D_RET_MASTER In _RetMasters
            If rRec.DrmStatus = "A" Then
                lname = rRec.DrmLastName
                fname = rRec.DrmFirstName
                mname = rRec.DrmMidInit
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' Handles sending the server call to retrieve Ret Master records
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetRetMaster()
        Dim retMasterInstance As RetMaster

        DisplayStatus("Getting RM data ...")

        retMasterInstance = New RetMaster()

        ' Returns at once if another search or processing pass is already running, because both
        ' share the same flags and handler.
        If _IsSearching Or _IsProcessing Then
            Exit Sub
        End If

        ' The parameters are read, changed and assigned back. They match GetRetirementMaster's,
        ' except that the district comes from the employee instead of the district combo.
        Dim rmParms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        rmParms.SSN = _CurrentEmployee.SSN
        rmParms.District = _CurrentEmployee.District
        rmParms.Status = "  "
        _RetMaster.SearchParms = rmParms

        Try
            ' The handler is attached before GetRecords so the completion notification cannot be
            ' missed. Setting _IsSearching keeps the wait loop below spinning.
            AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd2
            _IsSearching = True
            _IsProcessing = False

            _RetMaster.GetRecords(EntryPoint._MySocketProxy)

            ' DoEvents pumps messages so a completion raised on the UI thread can run. The loop
            ' has no timeout and waits until RetMasterDataRcvd2 clears both flags.
            Do While (_IsSearching Or _IsProcessing)
                Application.DoEvents()
            Loop

        Catch ex As Exception
            ' On failure the handler is detached and the flags are cleared, so a later call starts
            ' fresh.
            RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd2
            _IsSearching = False
            _IsProcessing = False
        Finally
            DisplayStatus("")
        End Try

    End Sub

    Private Sub RetMasterDataRcvd2()
        Dim Rec As D_RET_MASTER
        Dim recString As String
        Dim i As Integer

        ' The handler detaches itself, so each GetRetMaster call handles exactly one notification.
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd2

        ' _IsProcessing is raised before _IsSearching is cleared, so the wait loop in GetRetMaster
        ' never sees both flags false while the records are still being parsed.
        _IsProcessing = True
        _IsSearching = False

        Try
            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch ex As Exception
            _RetMasterRecs = Nothing

        End Try

        i = 0
        If Not _RetMasterRecs Is Nothing Then
            ' The array is sized to the record count, so three strings fill indices 0 to 2. A
            ' count of 0 gives an empty array. Each string is parsed with the server's data type.
            ReDim _RetMasters(_RetMasterRecs.Count - 1)
            For Each recString In _RetMasterRecs
                Rec = New D_RET_MASTER("")
                Rec = Rec.FromString(recString, EntryPoint._MySocketProxy.ServerDataType)
                _RetMasters(i) = Rec
                i += 1
            Next
        Else
            _RetMasters = Nothing
        End If

        ' Clearing _IsProcessing last releases the wait loop only after _RetMasters is filled.
        _IsProcessing = False

    End Sub

    Private Function Description() As String

        ' Falls back to _DEFAULTDESC when there is no link node. Otherwise the node's description
        ' is returned trimmed.
        If _MyLinkNode Is Nothing Then
            Return _DEFAULTDESC
        End If

        Return Microsoft.VisualBasic.Trim(_MyLinkNode.Description)

    End Function

    Private Sub GetMyRequiredFields()
        Dim rqrdFields() As Control
        rqrdFields = GetRequiredFields()
        ' The required controls are registered first, so the highlighter knows which controls to
        ' colour. _PinkON records whether highlighting is now on.
        RequiredFieldsHighlighter.RegisterForm(Me, rqrdFields)
        _PinkON = SettingsAutoHighlightRequiredFields
        If _PinkON Then
            RequiredFieldsHighlighter.HighlightRequiredFields(Me)
        Else
            RequiredFieldsHighlighter.UnHighlightRequiredFields(Me)
        End If
    End Sub

    Private Sub ShowHideSSN()

        ' The button text always names the action that the next click will perform.
        If lblSSNCaption.Visible Then
            lblSSNCaption.Visible = False
            btnSSN.Text = "Show SSN"
        Else
            lblSSNCaption.Visible = True
            btnSSN.Text = "Hide SSN"
        End If
    End Sub

    Private Sub DisplayEmployeeName(ByVal EmpName As String)

        Try
            ' A missing status strip or panel raises an exception that is swallowed, and the name
            ' is simply not shown.
            _SSManager.UpperStatusStrip.Items("EmployeePanel").Text = EmpName
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles sending the server calls to load the datasets
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub GetData()

        ' _InitialLoad stays set across all four loads so that DistrictChange ignores menu events
        ' during setup. EnableDisableFields runs last, after the loads, so grid row counts are
        ' read from the loaded data.
        _InitialLoad = True

        Call GetRetirementMaster()
        Call GetRetirementMasterMyCalPERS()
        Call GetPERSID()
        Call GetApptID()

        Call EnableDisableFields()

        _InitialLoad = False

    End Sub

    Private Sub GetRetirementMaster()

        ' The active-name fields and _OriginalRecords are cleared first, so they stay empty if no
        ' active record comes back. Unlike GetRetMaster, this method does not wait for the
        ' results; RetMasterDataRcvd handles them.
        qtxtActLName.Text = ""
        qtxtActFName.Text = ""
        qtxtActMidInit.Text = ""

        _OriginalRecords = Nothing
        Dim rmParms As RetMaster.RetMasterSearchParms = _RetMaster.SearchParms
        rmParms.SSN = _CurrentEmployee.SSN
        rmParms.District = qcbRetMastDist.Text
        rmParms.Status = "  "
        _RetMaster.SearchParms = rmParms
        AddHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd
        _RetMaster.GetRecords(EntryPoint._MySocketProxy)

    End Sub

    ''' <summary>
    ''' Handles processing the RetMaster records
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RetMasterDataRcvd()
        ' The handler detaches itself. Records whose trimmed, upper-cased status is "A" fill the
        ' name fields. If several are active, the last one processed wins, because the loop never
        ' exits early.
        RemoveHandler _RetMaster.NotifyGetRecordsDone, AddressOf RetMasterDataRcvd

        Try

            _RetMasterRecs = _RetMaster.Requested_RetMaster
        Catch ex As Exception
            _RetMasterRecs = Nothing

        End Try


        If Not _RetMasterRecs Is Nothing Then
            Try
                Dim RecString As String
                For Each RecString In _RetMasterRecs
                    Dim rec As New D_RET_MASTER(Nothing)
                    rec = rec.FromString(RecString, EntryPoint._MySocketProxy.ServerDataType)

                    Select Case UCase(Trim(rec.DrmStatus))
                        Case "A"
                            qtxtActLName.Text = Trim(rec.DrmLastName)
                            qtxtActFName.Text = Trim(rec.DrmFirstName)
                            qtxtActMidInit.Text = Trim(rec.DrmMidInit)

                            ' The name is built as first, middle, last with single spaces, so
                            ' first ANN, a blank middle and last LEE give "ANN  LEE" with two
                            ' spaces.
                            qtxtRetireName.Text = Trim(rec.DrmFirstName) + " " + Trim(rec.DrmMidInit) + " " + Trim(rec.DrmLastName)


                            ' _OriginalRecords is reset and then refilled from the text boxes, so
                            ' it holds the names as loaded from the active record.
                            _OriginalRecords = Nothing
                            _OriginalRecords.LastName = qtxtActLName.Text
                            _OriginalRecords.FirstName = qtxtActFName.Text
                            _OriginalRecords.MiddleInit = qtxtActMidInit.Text

                    End Select


                Next

            Catch ex As Exception

            End Try

        End If
        ' The progress display is closed whether or not any records arrived.
        TELTANORGlobal.CloseProgress()

    End Sub

    ''' <summary>
    ''' Rebuilds _RetMasterDataTable with 11 string columns and adds one row per DMasterPERS record.
    ''' AcceptChanges then marks the loaded rows as Unchanged, so only later edits show up as added,
    ''' modified or deleted.
    ''' </summary>
    Private Sub SetupDataSetForRetMasterRecords(ByRef Recs() As GlobalServerCalls.DMasterPERS)

        Dim NewRow As DataRow
        Try
            _RetMasterDataTable = New System.Data.DataTable
            Dim column As System.Data.DataColumn
            column = New System.Data.DataColumn
            column.ColumnName = "EFFMM"
            column.DataType = Type.GetType("System.String")
            ' A DataTable enforces MaxLength on string columns, so a month or year value longer
            ' than 2 characters throws when assigned.
            column.MaxLength = 2
            _RetMasterDataTable.Columns.Add(column)

            column = New DataColumn
            column.ColumnName = "EFFYY"
            column.DataType = Type.GetType("System.String")
            column.MaxLength = 2
            _RetMasterDataTable.Columns.Add(column)

            column = New DataColumn
            column.ColumnName = "LastName"
            column.DataType = Type.GetType("System.String")
            column.MaxLength = 30
            _RetMasterDataTable.Columns.Add(column)

            column = New DataColumn
            column.ColumnName = "FirstName"
            column.DataType = Type.GetType("System.String")
            column.MaxLength = 30
            _RetMasterDataTable.Columns.Add(column)

            column = New DataColumn
            column.ColumnName = "MiddleName"
            column.DataType = Type.GetType("System.String")
            column.MaxLength = 30
            _RetMasterDataTable.Columns.Add(column)

            column = New DataColumn
            column.ColumnName = "AuditID"
            column.DataType = Type.GetType("System.String")
            column.MaxLength = 30
            _RetMasterDataTable.Columns.Add(column)

            column = New DataColumn
            column.ColumnName = "AuditDate"
            column.DataType = Type.GetType("System.String")
            column.MaxLength = 30
            _RetMasterDataTable.Columns.Add(column)


            column = New DataColumn
            column.ColumnName = "AuditTime"
            column.DataType = Type.GetType("System.String")
            column.MaxLength = 30
            _RetMasterDataTable.Columns.Add(column)

            column = New DataColumn
            column.ColumnName = "AuditTimeRec"
            column.DataType = Type.GetType("System.String")
            column.MaxLength = 30
            _RetMasterDataTable.Columns.Add(column)

            column = New DataColumn
            column.ColumnName = "AuditDateRec"
            column.DataType = Type.GetType("System.String")
            column.MaxLength = 30
            _RetMasterDataTable.Columns.Add(column)

            column = New DataColumn
            column.ColumnName = "UpdateType"
            column.DataType = Type.GetType("System.String")
            column.MaxLength = 30
            _RetMasterDataTable.Columns.Add(column)

        Catch ex As Exception

        End Try


        Try
            If Not IsNothing(Recs) Then
                For Each rec As GlobalServerCalls.DMasterPERS In Recs
                    With rec.Value
                        NewRow = _RetMasterDataTable.NewRow
                        NewRow("EFFMM") = .RmpRepMonth.Trim
                        Dim year As String = .RmpRepYear
                        ' A four-character year is cut to its last two characters to fit EFFYY, so
                        ' "1234" becomes "34". Other lengths pass through unchanged, and anything
                        ' longer than 2 throws, which the catch turns into an early stop.
                        If year.Length = 4 Then
                            year = Mid(year, 3, 2)
                        End If
                        NewRow("EFFYY") = year
                        NewRow("LastName") = .RmpLastName
                        NewRow("FirstName") = .RmpFirstName
                        NewRow("MiddleName") = .RmpMid
                        NewRow("AuditID") = .RmpAuditId
                        NewRow("AuditDate") = rec.RMP_AUDIT_DATE_AS_QSSDATESTRING
                        ' A formatted time is stored only when isZeroDate rejects the audit date;
                        ' otherwise AuditTime stays DBNull. The raw date and time are always kept
                        ' in the two Rec columns.
                        If Not isZeroDate(.RmpAuditDate) Then
                            NewRow("AuditTime") = rec.RMP_AUDIT_TIME_AS_TIMESTRING
                        End If
                        NewRow("AuditTimeRec") = .RmpAuditTime
                        NewRow("AuditDateRec") = .RmpAuditDate
                        ' Loaded rows start with an empty UpdateType.
                        NewRow("UpdateType") = ""

                        _RetMasterDataTable.Rows.Add(NewRow)

                    End With
                Next
            End If
            ' If an exception stops the loop, this AcceptChanges call is skipped and any rows
            ' already added keep their Added state.
            _RetMasterDataTable.AcceptChanges()
        Catch ex As Exception

        End Try

    End Sub


End Class
