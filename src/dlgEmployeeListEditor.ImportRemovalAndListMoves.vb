' Imports employee IDs into the list editor and removes, copies and moves employees and lists
' within it. The import reads the grid's user-data import, builds keys made of a district, a "0"
' and a processed ID, and resolves them through getEmployeeArrayNew; rows for districts the user
' cannot access and IDs the lookup rejects go back to the caller as DataTables. The remove
' handlers take rows out of grdResults, push the same employees to RemoveEmployeesFromList or
' RemoveEmployeeFromList, and rebuild CurrEmployeeSet from what is left in the grid. Copying and
' moving work on rows of dtLists found through tree node Tags, then rebuild the tree with
' RefreshTree.
Imports System.Data.SqlClient
Partial Public Class dlgEmployeeListEditor
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns the resolved employees, or Nothing when the import is cancelled, yields no rows, has
    ''' no addable IDs, the lookup fails or anything throws. The two ByRef tables receive copies of
    ''' the inaccessible and invalid rows; each is assigned only once the flow reaches its copy.
    ''' </summary>
    Private Function ImportEmployeesFromFileOrClipboard(ByVal sender As System.Object, ByVal e As System.EventArgs, ByRef opInvalidDiSSNDT As DataTable, ByRef opInaccessibleDT As DataTable) As EMP_DATA()
        Dim emps() As EMP_DATA = Nothing

        ' A Static local in an instance method exists once per form instance, so the two column
        ' definitions are added on the first call only. A second Columns.Add of "Dist" on the same
        ' table would throw a duplicate-column error.
        Static pbInit As Boolean = True

        If pbInit = True Then
            With dtInvalidDiSSN
                .Columns.Add("Dist", GetType(System.String))
                .Columns.Add("ID", GetType(System.String))
            End With
            With dtInaccessible
                .Columns.Add("Dist", GetType(System.String))
                .Columns.Add("ID", GetType(System.String))
            End With
            pbInit = False
        End If

        ' Clearing here makes the tables handed back to the caller hold only this import's rows.
        dtInaccessible.Rows.Clear()
        dtInvalidDiSSN.Rows.Clear()

        Try
            With grdResults
                ' In multi-district mode the import takes a district column and an ID column;
                ' otherwise it takes just the ID column.
                If _mainForm.IsMultiDistrictMode Then
                    .ImportColumns = 2
                Else
                    .ImportColumns = 1
                End If

                .ImportColumnType(0) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.FieldTypeString
                .ImportColumnHeader(0) = "Employee ID"
                .ImportColumnRequired(0) = True
                .ImportColumnMaxLen(0) = 11

                ' In multi-district mode column 0 is set up again, this time as the
                ' three-character district column, and the ID moves to column 1.
                If _mainForm.IsMultiDistrictMode Then
                    .ImportColumnType(0) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.FieldTypeString
                    .ImportColumnDataName(0) = "dist"
                    .ImportColumnHeader(0) = "Dist"
                    .ImportColumnRequired(0) = True
                    .ImportColumnMaxLen(0) = 3

                    .ImportColumnType(1) = TELTANORSystem.GUI.Controls.TELTANORGridNET.ColumnImportType.FieldTypeString
                    .ImportColumnDataName(1) = "id"
                    .ImportColumnHeader(1) = "ExtRef/SSN"
                    .ImportColumnRequired(1) = True
                    .ImportColumnMaxLen(1) = 11
                End If
                ' ImportUserData runs the import; the rest of the method runs only when it reports
                ' True.
                If .ImportUserData Then
                    Dim totalRows As Integer = .ImportRows
                    Dim totalColumns As Integer = .ImportColumns
                    If totalRows > 0 Then
                        Dim empIDs() As String = Nothing

                        ' The default district is the user's own. In single-district mode it
                        ' becomes the district chosen in the main form's combo box, if one is
                        ' selected. That value then applies to every imported row.
                        Dim distToUse As String = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
                        If _mainForm.IsMultiDistrictMode = False AndAlso _mainForm.cboDistricts.SelectedIndex >= 0 Then
                            distToUse = _mainForm.cboDistricts.Text
                        End If

                        Dim numEmps As Integer = 0
                        For i As Integer = 0 To totalRows - 1
                            If _mainForm.IsMultiDistrictMode Then
                                ' The district is taken from each row. A value that is not a
                                ' number, or is zero or less, falls back to the user's district.
                                ' Any other value is padded to at least two digits, so "7" becomes
                                ' "07" and "12" stays "12".
                                distToUse = .ImportGetCellData(i, "dist")
                                Dim distVal As Integer = 0
                                Integer.TryParse(distToUse, distVal)
                                If distVal <= 0 Then
                                    distToUse = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo
                                Else
                                    distToUse = Format(distVal, "00")
                                End If
                            End If
                            Dim empID As String = _mainForm.getProcessedEmployeeID(.ImportGetCellData(i, "id"))
                            ' Rows whose processed ID is empty are dropped without being recorded
                            ' in either result table.
                            If Not String.IsNullOrEmpty(empID) Then
                                ' When IsDistrictAllowed returns False, the row is reported as
                                ' inaccessible and left out of the lookup.
                                If IsDistrictAllowed(distToUse, True, True) = False Then
                                    dtInaccessible.Rows.Add(New System.Object() {distToUse, empID})
                                Else
                                    ' The array grows by one for each accepted row, so empIDs
                                    ' always holds exactly numEmps keys.
                                    ReDim Preserve empIDs(numEmps)
                                    ' The key is district + "0" + ID; for example, district "07"
                                    ' and ID "12345" give "07012345". The split of invalid IDs
                                    ' further down relies on this layout.
                                    empIDs(numEmps) = distToUse + "0" + empID
                                    numEmps += 1
                                End If
                            End If
                        Next
                        Try
                            ' The inaccessible table is copied before the empty check, so the
                            ' caller gets it even when nothing can be added.
                            opInaccessibleDT = dtInaccessible.Copy
                        Catch ex As Exception

                        End Try

                        If numEmps <= 0 Then
                            DisplayStatus("No employees that can be added were found.")
                            Return emps
                        End If

                        Dim lstAddlFieldIDs() As String = EmployeeSearchManager.EmployeeSearchFieldsInfo.GlobalEmployeeSearchFieldsInfo.EnabledAdditionalFieldIDs
                        Dim strInvalidIDs() As String = Nothing
                        ' The lookup uses the full form of the user's year and the enabled
                        ' additional search field IDs. It fills strInvalidIDs with the keys it
                        ' could not resolve.
                        Dim newEmps() As EMP_DATA = getEmployeeArrayNew(_MySocketProxy, getFullYear(TELTANORNetBase.TELTANORClass.UserYear), empIDs, lstAddlFieldIDs, strInvalidIDs, "1 ", True)

                        ' add the invalid DI/SSNs data to dtInvalidDiSSN
                        If strInvalidIDs IsNot Nothing Then
                            Try
                                For Each invalidEmpID As String In strInvalidIDs
                                    ' The invalid key is split using the layout built above:
                                    ' characters 0–1 are the district, index 2 is the "0"
                                    ' separator and the rest is the ID. For example, "07012345"
                                    ' gives "07" and "12345".
                                    Dim diToUse As String = invalidEmpID.Substring(0, 2)
                                    Dim extRefSSN As String = invalidEmpID.Substring(3)
                                    dtInvalidDiSSN.Rows.Add(New System.Object() {diToUse, extRefSSN})
                                Next
                            Catch ex As Exception

                            End Try
                        End If

                        Try
                            opInvalidDiSSNDT = dtInvalidDiSSN.Copy
                        Catch ex As Exception

                        End Try

                        If newEmps Is Nothing Then
                            _mainForm.DisplayStatus("There was a problem is resolving selected employee(s)")
                            Return emps
                        End If

                        emps = newEmps

                        Return emps
                    Else
                        DisplayStatus("No employees added")
                    End If
                End If
            End With
        Catch ex As Exception

        Finally
            Try
                ' The Finally block closes the progress display on every path out of the import,
                ' including the early returns.
                CloseProgress()
            Catch ex As Exception

            End Try
        End Try
        Return emps
    End Function
#Region "GridStuff"
    ''' <summary>
    ''' Each time the import drop-down opens, its items are updated through
    ''' UpdateImportEmployeesFromGridDropdown.
    ''' </summary>
    Private Sub tsbImportEmployees_DropDownOpening(sender As Object, e As EventArgs) Handles tsbImportEmployees.DropDownOpening
        UpdateImportEmployeesFromGridDropdown(sender, e)
    End Sub

    ''' <summary>
    ''' Both the menu item and the toolbar button for removal share one handler, which updates the
    ''' removal drop-down before it shows.
    ''' </summary>
    Private Sub tsbRemoveEmployee_DropDownOpening(sender As Object, e As EventArgs) Handles tsmRemoveEmployee.DropDownOpening,
        tsbRemoveEmployee.DropDownOpening
        UpdateRemoveEmployeesFromGridDropdown(sender, e)
    End Sub
    Private Sub tsmiImportAllFromSearchGrid_Click(sender As Object, e As EventArgs) Handles tsmiImportAllFromSearchGrid.Click
        'copy results from search grid
        If CurrActiveEmployeeListNode Is Nothing Then
            DisplayStatus("Please select a list to add to")
            Return
        End If

        Dim searchRowCount As Integer = 0

        Try
            ' The row count comes from the main form's search grid, not from this dialog's grid.
            ' It stays 0 if reading it throws, which skips the import.
            searchRowCount = _mainForm.grdResults.Rows.Count
        Catch ex As Exception

        End Try
        If searchRowCount > 0 Then
            Me.DisplayStatus("Loading employees from search grid. Please wait...")
            ' DoEvents lets the status text paint before the import begins, which can take a
            ' while.
            Application.DoEvents()

            ImportAllEmployeesFromGrid(sender, e)
            Application.DoEvents()

        End If
    End Sub
    ''' <summary>
    ''' The three removal menu handlers wrap their workers and swallow any exception, so a failed
    ''' removal leaves the dialog open with no message.
    ''' </summary>
    Private Sub tsmRemoveSelected_Click(sender As Object, e As EventArgs) Handles tsmRemoveSelected.Click
        Try
            HandleRemoveSelectedEmployeesFromGrid(sender, e)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tsmRemoveEmployee_Click(sender As Object, e As EventArgs) Handles tsmRemoveEmployee.Click
        Try
            HandleRemoveCurrentEmployeeFromGrid(sender, e)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub tsmRemoveInGrid_Click(sender As Object, e As EventArgs) Handles tsmRemoveInGrid.Click
        Try
            HandleRemoveEmployeesInSearchGridFromGrid(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HandleRemoveSelectedEmployeesFromGrid(sender As Object, e As EventArgs)
        Try
            Dim rows() As DataGridViewRow = Nothing
            Dim emps() As EMP_DATA = Nothing
            Dim idx As Integer = 0
            Dim gridRow As DataGridViewRow
            With grdResults
                ' EndEdit commits a checkbox that is still being edited, so the read of column 0
                ' below sees the latest click.
                .EndEdit()
                If .Rows.Count <= 0 Then
                    Return
                End If
                For Each gridRow In .Rows
                    ' Column 0 holds the selection checkbox, and each row's Tag holds its
                    ' EMP_DATA. Both arrays are filled at the same index, so rows and emps stay
                    ' parallel.
                    If CBool(gridRow.Cells(0).Value) = True Then
                        ReDim Preserve rows(idx)
                        ReDim Preserve emps(idx)
                        rows(idx) = gridRow
                        emps(idx) = CType(gridRow.Tag, EMP_DATA)
                        idx += 1
                    End If
                Next
                If idx <= 0 Then
                    Return
                End If
                ' Rows are removed only after the loop over .Rows has finished, because removing
                ' them during that For Each would change the collection being enumerated.
                For Each gridRow In rows
                    .Rows.Remove(gridRow)
                Next
                .EndEdit()
            End With

            Dim colID As String = GetCollectionIDFromListNode(CurrActiveEmployeeListNode)
            Dim listID As String = GetListIDForNode(CurrActiveEmployeeListNode)
            ' The same employees are removed from the stored list for the active node.
            ' CurrEmployeeSet is then rebuilt from the grid, so it matches what is still
            ' displayed.
            RemoveEmployeesFromList(colID, listID, emps)
            CurrEmployeeSet = GetEmployeesInGrid()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub HandleRemoveCurrentEmployeeFromGrid(sender As Object, e As EventArgs)
        Try
            ' A negative current row means no row is current, and nothing is removed.
            Dim currRow As Integer = grdResults.GetCurrentRow
            If currRow < 0 Then
                Return
            End If
            Dim gridRow As DataGridViewRow = grdResults.Rows(currRow)

            Dim emp As EMP_DATA = CType(gridRow.Tag, EMP_DATA)
            ' The display name is read while currRow still points at this row; once the row is
            ' removed, the index may point at another row.
            Dim empDisp As String = CStr(grdResults.GetCellValue(GRDCOL.grdcolFullName, currRow))
            With grdResults
                .Rows.Remove(gridRow)
                .EndEdit()
            End With
            Dim colID As String = GetCollectionIDFromListNode(CurrActiveEmployeeListNode)
            Dim listID As String = GetListIDForNode(CurrActiveEmployeeListNode)
            RemoveEmployeeFromList(colID, listID, emp)
            CurrEmployeeSet = GetEmployeesInGrid()

            DisplayStatus("Removed " + empDisp + " from current list.")
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Removes every employee in the current list that the main form's IsEmployeeInGrid reports as
    ''' present on its search grid.
    ''' </summary>
    Private Sub HandleRemoveEmployeesInSearchGridFromGrid(sender As Object, e As EventArgs)
        Try
            Dim idx As Integer = 0
            Dim searchRowCount As Integer = 0

            Try

                searchRowCount = _mainForm.grdResults.Rows.Count
            Catch ex As Exception

            End Try
            ' If the search grid is empty, or its count could not be read, the method stops before
            ' touching the current list.
            If searchRowCount <= 0 Then
                Me.DisplayStatus("There are no employees in the search grid")
                Return
            End If

            DisplayStatus("Removing employees found in search grid. Please wait...")
            Application.DoEvents()

            Dim rows() As DataGridViewRow = Nothing
            Dim currEmps() As EMP_DATA = Nothing

            Dim gridRow As DataGridViewRow
            Dim currEmp As EMP_DATA

            With grdResults
                .EndEdit()
                If .Rows.Count <= 0 Then
                    DisplayStatus("Current list is empty")
                    Return
                End If
                idx = 0
                For Each gridRow In .Rows
                    ' Each current-list row is tested through its Tag against the main form's
                    ' search grid. Matches are collected first and removed afterwards, for the
                    ' same enumeration reason as in the selected-removal handler.
                    currEmp = CType(gridRow.Tag, EMP_DATA)
                    If _mainForm.IsEmployeeInGrid(currEmp) Then
                        ReDim Preserve rows(idx)
                        ReDim Preserve currEmps(idx)

                        rows(idx) = gridRow
                        currEmps(idx) = currEmp
                        idx += 1
                    End If
                Next
                If idx <= 0 Then
                    DisplayStatus("No employees in the current list were found on the search grid")
                    Return
                End If
                For Each gridRow In rows
                    .Rows.Remove(gridRow)
                Next
                .EndEdit()
            End With
            Dim colID As String = GetCollectionIDFromListNode(CurrActiveEmployeeListNode)
            Dim listID As String = GetListIDForNode(CurrActiveEmployeeListNode)
            RemoveEmployeesFromList(colID, listID, currEmps)
            CurrEmployeeSet = GetEmployeesInGrid()

            ' idx equals the number of rows collected and removed, so it serves as the count in
            ' the status message.
            DisplayStatus("Removed " & idx.ToString & " employee(s) from the current list")
            Application.DoEvents()

        Catch ex As Exception
            ' On any failure the status text is cleared instead of being left at "Please wait".
            DisplayStatus(String.Empty)
        End Try
    End Sub

    ''' <summary>
    ''' Handler that is called from any menu item from copy menu
    ''' </summary>
    Private Sub HandleCopyEmployeeListToCollection(sender As Object, e As EventArgs)
        Try
            ' The target collection comes from the TreeNode stored in the clicked menu item's Tag.
            ' When that gives no collection ID, AddANewCollection is asked for one, and an empty
            ' result ends the copy.
            Dim mnuItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
            If mnuItem Is Nothing Then
                Return
            End If

            Dim tagObj As Object = mnuItem.Tag
            Dim colID As String = GetCollectionIDForNode(TryCast(tagObj, TreeNode))

            If String.IsNullOrEmpty(colID) Then
                colID = AddANewCollection(sender, e, False)
            End If
            If String.IsNullOrEmpty(colID) Then Return


            ' Copying happens only while the tree shows checkboxes. Every list node that is either
            ' checked or selected is copied into the target collection.
            If treeEmp.CheckBoxes Then
                Dim nodes() As TreeNode = GetAllNodesOfTreeView(treeEmp)

                If nodes Is Nothing Then
                    Exit Sub
                End If
                Me.DisplayStatus("Copying lists. Please wait...")
                Application.DoEvents()
                Dim listsCopied As Integer = 0


                For Each tNode As TreeNode In nodes
                    If tNode.Checked OrElse tNode.IsSelected Then
                        If IsNodeAnEmployeeList(tNode) Then
                            Dim listColID As String = GetCollectionIDFromListNode(tNode)
                            Dim listID As String = GetListIDForNode(tNode)
                            ' refreshTree is passed as False, and the tree is rebuilt once after
                            ' the loop. CopyEmployeeListToCollection still calls RefreshTree once
                            ' for each copy.
                            CopyEmployeeListToCollection(sender, e, listColID, colID, listID, False)
                            listsCopied += 1
                        End If
                    End If
                Next
                ' The active list node is saved before RefreshTree and assigned back afterwards.
                Dim selNode As TreeNode = Me.CurrActiveEmployeeListNode
                RefreshTree()

                CurrActiveEmployeeListNode = selNode
                If listsCopied > 0 Then
                    DisplayStatus("Completed copying selected list(s)")
                    Application.DoEvents()
                Else
                    DisplayStatus("No lists were copied.")
                    Application.DoEvents()
                End If
            End If
        Catch ex As Exception

        Finally
            ' The Finally block clears the main form's status on every exit, including the early
            ' returns.
            _mainForm.DisplayStatus(String.Empty)
        End Try
    End Sub

    ''' <summary>
    ''' Makes a new list in toColID with a unique name and a fresh GUID, filled with the employees
    ''' of the source list. The source list stays where it is.
    ''' </summary>
    Private Sub CopyEmployeeListToCollection(sender As Object, e As EventArgs, fromColID As String, toColID As String, listID As String, refreshTree As Boolean)
        Try
            Try
                ' An empty target collection ID falls back to ROOTNODE_ID.
                If String.IsNullOrEmpty(toColID) Then
                    toColID = ROOTNODE_ID
                End If
                Dim fromNode As TreeNode = GetListNodeFromListID(fromColID, listID)
                Dim nodeTag As Object = fromNode.Tag
                If nodeTag Is Nothing Then
                    Return
                End If
                ' The node must carry a DataRow from dtLists; any other Tag ends the copy without
                ' a message.
                If Not nodeTag.GetType Is GetType(DataRow) Then
                    Return
                End If

                Dim listRow As DataRow = CType(nodeTag, DataRow)
                If listRow.Table IsNot dtLists Then
                    Return
                End If

                Dim listName As String = GetCollectionOrListNameForNode(fromNode)
                Dim newListName As String = GetNewListUniqueName(listName)
                Dim newListID As String = Guid.NewGuid.ToString
                Dim listObj As EMPLOYEE_LIST = CType(listRow("listentry"), EMPLOYEE_LIST)
                Dim emps() As EMP_DATA = Nothing
                ' If the list is on file and its employees have not been retrieved yet, they are
                ' fetched from the server using the user's district and the list file name. The
                ' additional fields are filled in when that configuration is on, and the employees
                ' are stored under the source list as well. In every other case the employees
                ' already held in memory for the source list are used.
                If IsEmpListOnFile(listObj) Then
                    If Not WasEmployeesListRetrievedForList(listObj) Then
                        emps = Employee.GetEmployeesInList(_MySocketProxy, TELTANORNetBase.TELTANORClass.UserDiNo, listObj.ListFileName)
                        If EmployeeSearchManager.IsAdditionalFieldsConfigurationEnabled Then
                            emps = UpdateAdditionalPropertiesOfEmployeeArray(emps)
                        End If

                        AddEmployeesToList(fromColID, listID, emps)
                    Else
                        emps = GetEmployeesInList(fromColID, listID)
                    End If
                Else
                    emps = GetEmployeesInList(fromColID, listID)
                End If

                ' The new list gets its own EMPLOYEE_LIST. The last column is False here, the same
                ' position where a move stores the result of IsEmpListOnFile.
                listObj = New EMPLOYEE_LIST(newListName)
                dtLists.Rows.Add({toColID, newListID, newListName, listObj, New EmployeeList(toColID, newListID, listObj), listObj.ListFileName, False})
                ' This RefreshTree runs whatever the refreshTree flag says, and it runs before the
                ' employees are added to the new list.
                Me.RefreshTree()

                If emps IsNot Nothing Then

                    AddEmployeesToList(toColID, newListID, emps)
                End If

                ' The dialog's grid and employee set are cleared after every copy.
                ClearGridAndEmployeeSet(sender, e)
                If refreshTree Then
                    Me.RefreshTree()
                End If

            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub

    Private Sub HandleMoveEmployeeListToCollection(sender As Object, e As EventArgs)
        Try
            Dim mnuItem As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
            If mnuItem Is Nothing Then
                Return
            End If

            Dim tagObj As Object = mnuItem.Tag
            ' The target collection is resolved the same way as for copying, falling back to a
            ' newly added collection.
            Dim colID As String = GetCollectionIDForNode(TryCast(tagObj, TreeNode))

            If String.IsNullOrEmpty(colID) Then
                colID = AddANewCollection(sender, e, False)
            End If
            If String.IsNullOrEmpty(colID) Then Return
            Dim selNode As TreeNode = CurrActiveEmployeeListNode

            ' The active list's name is saved before the move, so its node can be found again by
            ' name after the tree is rebuilt.
            Dim listName As String = GetCollectionOrListNameForNode(selNode)
            If treeEmp.CheckBoxes Then
                Dim nodes() As TreeNode = GetAllNodesOfTreeView(treeEmp)

                If nodes Is Nothing Then
                    Exit Sub
                End If
                For Each tNode As TreeNode In nodes
                    If tNode.Checked OrElse tNode.IsSelected Then
                        If IsNodeAnEmployeeList(tNode) Then
                            Dim listColID As String = GetCollectionIDFromListNode(tNode)
                            Dim listID As String = GetListIDForNode(tNode)
                            MoveEmployeeListToCollection(sender, e, listColID, colID, listID, False)
                        End If
                    End If
                Next
                RefreshTree()
                ' The name is looked up without a collection ID. The node found this way becomes
                ' the active list.
                Dim newNode As TreeNode = GetListNodeFromName(listName)
                CurrActiveEmployeeListNode = newNode
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Moves a list by adding a row for the same list ID under toColID, re-pointing its employee
    ''' rows and then removing the entry from fromColID. Because the list ID is kept, the employees
    ''' move with the list rather than being copied.
    ''' </summary>
    Private Sub MoveEmployeeListToCollection(sender As Object, e As EventArgs, fromColID As String, toColID As String, listID As String, refreshTree As Boolean)
        Try
            Try
                If String.IsNullOrEmpty(toColID) Then
                    toColID = ROOTNODE_ID
                End If
                Dim fromNode As TreeNode = GetListNodeFromListID(fromColID, listID)
                Dim nodeTag As Object = fromNode.Tag
                If nodeTag Is Nothing Then
                    Return
                End If
                If Not nodeTag.GetType Is GetType(DataRow) Then
                    Return
                End If

                Dim listRow As DataRow = CType(nodeTag, DataRow)
                If listRow.Table IsNot dtLists Then
                    Return
                End If

                Dim listName As String = GetCollectionOrListNameForNode(fromNode)
                ' When the target collection already has a list with this name, the move is
                ' skipped without a message.
                If GetListNodeFromName(toColID, listName) IsNot Nothing Then
                    Return
                End If
                Dim listObj As EMPLOYEE_LIST = CType(listRow("listentry"), EMPLOYEE_LIST)
                Dim isOnFile As Boolean = IsEmpListOnFile(listObj)
                ' The new row records whether the list is on file, carrying that state over to the
                ' moved list.
                dtLists.Rows.Add({toColID, listID, listName, listObj, New EmployeeList(toColID, listID, listObj), listObj.ListFileName, isOnFile})
                ' The employee rows are re-pointed to the target collection before the source
                ' entry is removed from its collection.
                ChangeColIDInEmployeeTable(fromColID, listID, toColID)
                RemoveListFromCollection(fromColID, listID)
                If refreshTree Then
                    Me.RefreshTree()
                End If
            Catch ex As Exception

            End Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns True when at least one dtEmployees row matched and was changed, and False when no
    ''' row matched or an exception was caught. For example, fromColID "A" and listID "L1" select
    ''' rows with the filter "nodeid = 'A' AND listid = 'L1'".
    ''' </summary>
    Private Function ChangeColIDInEmployeeTable(fromColID As String, listID As String, toColID As String) As Boolean
        Dim changeDone As Boolean = False
        Dim filter As String
        Try
            filter = "nodeid = '" & fromColID & "' AND listid = '" & listID & "'"
            Dim rows() As DataRow = dtEmployees.Select(filter)
            If rows Is Nothing OrElse rows.Length <= 0 Then
                Return changeDone
            End If
            For Each dr As DataRow In rows
                dr.Item("nodeid") = toColID

            Next
            changeDone = True
        Catch ex As Exception

        End Try
        Return changeDone
    End Function
    ''' <summary>
    ''' Renames a list ID in the current collection-to-list mapping table. It returns True only when
    ''' at least one row with fromListID was found and updated.
    ''' </summary>
    Private Function ChangeListIDInListCollectionMappingTable(fromListID As String, toListID As String) As Boolean
        Dim changeDone As Boolean = False
        Dim filter As String
        Try
            filter = "listid = '" & fromListID & "'"
            Dim rows() As DataRow = CurrCollectionsListMappingInfo.EmployeeListsDataTable.Select(filter)
            If rows Is Nothing OrElse rows.Length <= 0 Then
                Return changeDone
            End If
            For Each dr As DataRow In rows
                dr.Item("listid") = toListID

            Next
            changeDone = True
        Catch ex As Exception

        End Try
        Return changeDone
    End Function
#End Region


End Class
