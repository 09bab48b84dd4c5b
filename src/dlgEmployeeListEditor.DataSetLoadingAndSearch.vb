' Builds and fills an in-memory DataSet of employee list collections, lists and employees, mirrors
' it in the tree control, and loads a chosen list's employees into the results grid. InitDataSet
' defines three keyed tables linked by two constrained relations and then loads the collection
' rows. RefreshEmployeeLists fetches the user's lists from the server and files each one under the
' collection its mapping names, or under the root. RefreshTree then walks each node row and its
' related list rows to rebuild the tree, storing every DataRow in the TreeNode's Tag. The search
' routines read that Tag to know which collection and list to fill, and grid lookups match
' employees by DI0SSNKey.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.TELTANORNetBase.TELTANORConstGeneral
Imports TELTANORSystem.GUI.Controls

Partial Public Class dlgEmployeeListEditor
    Inherits System.Windows.Forms.Form

    '***
    '*** Constants ***
    '***

    '***
    '*** Module-level variables ***
    '***

    '***
    '*** DataSets/DataTables Initialization Routine ***
    '*** ============================================ ***
    '***
    Private Sub InitDataSet()

        ' Must run once, before any refresh: the columns and relations are added unconditionally,
        ' so a second call would try to add duplicate columns and the exception would be swallowed
        ' here.
        Try
            '***
            '*** Configure dtNodes
            '***
            With dtNodes
                ' Collections table: one row per collection, keyed on nodeid alone, so two
                ' collections with the same nodeid cannot coexist.
                Dim theDCNodeIDColumn As DataColumn
                theDCNodeIDColumn = .Columns.Add("nodeid", GetType(System.String))
                .Columns.Add("name", GetType(System.String))
                .Columns.Add("emplistcollectionobj", GetType(EmployeeListCollection))
                .Columns.Add("isonfile", GetType(System.Boolean))
                ' Setting the primary key also creates the unique constraint that rlnlists below
                ' needs on its parent column.
                .PrimaryKey = New DataColumn() {theDCNodeIDColumn}
            End With

            '***
            '*** Configure dtLists
            '***
            With dtLists
                ' Lists table: the composite key (nodeid, listid) lets the same listid appear
                ' under different collections but only once within one collection.
                Dim theDCNodeIDColumn As DataColumn
                Dim theDCListIDColumn As DataColumn
                theDCNodeIDColumn = .Columns.Add("nodeid", GetType(System.String)) '## Used to force non-blank 
                theDCListIDColumn = .Columns.Add("listid", GetType(System.String)) '## Used to force non-blank 
                .Columns.Add("name", GetType(System.String))
                .Columns.Add("listentry", GetType(Employee.EMPLOYEE_LIST))
                .Columns.Add("emplistobj", GetType(EmployeeList))
                .Columns.Add("listfilename", GetType(System.String))
                .Columns.Add("isonfile", GetType(System.Boolean))
                ' This composite key is the parent side of rlnemployees, so it must exist before
                ' that relation is added.
                .PrimaryKey = New DataColumn() {theDCNodeIDColumn, theDCListIDColumn}
            End With

            '***
            '*** Configure dtEmployees
            '***
            With dtEmployees
                ' Employees table: keyed on (nodeid, listid, empid), so an employee can appear in
                ' several lists but only once per list.
                Dim theDCNodeIDColumn As DataColumn
                Dim theDCListIDColumn As DataColumn
                Dim theDCEmpNoColumn As DataColumn
                theDCNodeIDColumn = .Columns.Add("nodeid", GetType(System.String)) '## Used to force non-blank 
                theDCListIDColumn = .Columns.Add("listid", GetType(System.String)) '## Used to force non-blank 
                theDCEmpNoColumn = .Columns.Add("empid", GetType(System.String)) '## Used to force non-blank 
                .Columns.Add("empdata", GetType(Employee.EMP_DATA))
                .PrimaryKey = New DataColumn() {theDCNodeIDColumn, theDCListIDColumn, theDCEmpNoColumn}
            End With

            '***
            '*** Initialize dataset
            '***
            With DS

                '***
                '*** Add data tables that make up DS
                '***
                .Tables.Add(dtNodes)
                ' Tables must be in DS before the relations below, because the relations look the
                ' columns up through DS.Tables by name; that lookup ignores case, so these
                ' lowercase names must match the tables' TableName regardless of case.
                .Tables.Add(dtLists)
                .Tables.Add(dtEmployees)

                '***
                '*** Add a select relation to DS
                '*** to relate dtNodes with dtLists
                '***
                .Relations.Add("rlnlists", _
                            .Tables("dtnodes").Columns("nodeid"), _
                            .Tables("dtlists").Columns("nodeid"), True)

                '***
                '*** Add relation to relate dtLists with dtEmployees
                '***
                Dim theParentDCs(1) As DataColumn
                ' The parent columns of rlnemployees are exactly dtlists' primary key, so each
                ' employee row points to a single list row.
                theParentDCs(0) = .Tables("dtlists").Columns("nodeid")
                theParentDCs(1) = .Tables("dtlists").Columns("listid")
                Dim theChildDCs(1) As DataColumn
                theChildDCs(0) = .Tables("dtemployees").Columns("nodeid")
                theChildDCs(1) = .Tables("dtemployees").Columns("listid")
                ' Passing True creates foreign-key constraints. Adding a list or employee row
                ' whose parent key is missing throws, and so does clearing a parent table that
                ' still has child rows.
                .Relations.Add("rlnemployees", theParentDCs, theChildDCs, True)


            End With

            '***
            '*** Get employee collections from file into dataset
            '***
            RefreshEmployeeCollections(True)

        Catch ex As System.Exception

        End Try

    End Sub

    '***
    '*** Refresh dataset and theCollection to latest from file ***
    '*** ====================================================== ***
    Private Sub RefreshEmployeeCollections(ByVal firstTime As Boolean)

        ' The first load rebuilds every node row from the mapping info; later calls only prune
        ' nodes whose isonfile value is not True.
        Try
            With DS

                '***
                '*** Add a node for every collection
                '***
                With .Tables("dtnodes")
                    If firstTime = True Then
                        ' The root row is added first, so lists with no mapped collection always
                        ' have a parent to attach to.
                        Dim theDSNDRoot As DataRowCollection = .Rows
                        theDSNDRoot.Clear()
                        theDSNDRoot.Add(ROOTNODE_ID, ROOTNODE_NAME, _
                                 New EmployeeListCollection(ROOTNODE_ID, ROOTNODE_NAME), True)

                        Try
                            ' Copy() gives a snapshot, so the loop is not affected if the mapping
                            ' table changes while it runs.
                            Dim theDRA_Collections As DataRow() = CurrCollectionsListMappingInfo.CollectionsDataTable.Copy().Select()
                            If theDRA_Collections IsNot Nothing AndAlso theDRA_Collections.Length > 0 Then
                                For Each theDR As DataRow In theDRA_Collections

                                    ' Rows with an empty nodeid are skipped, because the key
                                    ' column would accept them but they could not be related to
                                    ' any list.
                                    Dim nodeId As String = theDR("nodeid").ToString()
                                    If String.IsNullOrEmpty(nodeId) = False Then
                                        Dim collectionName As String = theDR("name").ToString()
                                        If String.IsNullOrEmpty(collectionName) = True Then
                                            ' For example, a mapping row with nodeid "7" and a
                                            ' blank name becomes a node named "Unnamed".
                                            collectionName = "Unnamed"
                                        End If

                                        ' A repeated nodeid, including one equal to ROOTNODE_ID,
                                        ' breaks the primary key; that row alone is dropped and
                                        ' the loop continues.
                                        Try
                                            theDSNDRoot.Add(nodeId, collectionName, _
                                                                 New EmployeeListCollection(nodeId, collectionName), True)
                                        Catch ex As Exception

                                        End Try
                                    End If
                                Next
                            End If
                        Catch ex As Exception

                        End Try

                    Else 'Remove all nodes which don't exist anymore on file
                        ' The filter compares the Boolean column with the string 'True', so every
                        ' row not flagged as on file is selected for removal.
                        Dim theDRA_Remove As DataRow() = .Select("isonfile <> 'True'")
                        If theDRA_Remove IsNot Nothing AndAlso theDRA_Remove.Length > 0 Then
                            For Each theDR As DataRow In theDRA_Remove
                                .Rows.Remove(theDR)
                            Next
                        End If

                    End If
                End With
                ' Commits the changes, leaving every remaining row in the Unchanged state.
                .AcceptChanges()
            End With

        Catch ex As System.Exception

        End Try

    End Sub

    '***
    '*** Refresh dataset and collectionList to latest from file ***
    '*** ====================================================== ***
    Private Sub RefreshEmployeeLists()

        Try
            ' Gets the current user's available lists from the server; everything below rebuilds
            ' dtlists from this result.
            CurrAvailableEmployeeLists = Employee.GetEmployeeList(EntryPoint._MySocketProxy, TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName)

            ' Emptying this lets every list be fetched again, since InvokeEmployeeListSearch
            ' records each list it has loaded here.
            _currEmployeeListRetrievedDictionary.Clear()

            dtListsBU.Clear()
            With DS

                ' dtemployees is cleared before dtlists because the rlnemployees constraint
                ' forbids clearing a parent table that still has child rows.
                .Tables("dtemployees").Clear()
                .Tables("dtlists").Clear()

                ' theIndex counts list rows actually added, and it is also the next free slot in
                ' theAddedListIDs.
                Dim theIndex As Integer = 0
                Dim theAddedListIDs() As String = Nothing
                If CurrAvailableEmployeeLists IsNot Nothing Then
                    For Each listEntry As Employee.EMPLOYEE_LIST In CurrAvailableEmployeeLists


                        ' Lists whose description is empty after trimming are left out of the
                        ' table and the tree.
                        Dim theTrimmedDescription As String = Trim(listEntry.Description)
                        If String.IsNullOrEmpty(theTrimmedDescription) = False Then


                            If theAddedListIDs IsNot Nothing Then
                                ' Makes the display name unique among those already added. For
                                ' example, a second "Sales" becomes "Sales_2" and a third becomes
                                ' "Sales_2_2".
                                While Array.IndexOf(Of String)(theAddedListIDs, (theTrimmedDescription)) >= 0
                                    theTrimmedDescription = (theTrimmedDescription) & "_2"
                                End While
                            End If

                            'backup of key-value pairs
                            ReDim Preserve theAddedListIDs(theIndex)
                            ' If the row add below fails, theIndex is not advanced, so this slot
                            ' is overwritten by the next list and the failed name is not kept
                            ' reserved.
                            theAddedListIDs(theIndex) = theTrimmedDescription

                            Dim fileName As String = listEntry.ListFileName

                            With .Tables("dtlists")
                                ' The list's file name is the key into the mapping; a list with no
                                ' mapped collection is placed under the root node.
                                Dim nodeId As String = GetCollectionIDForNodeIDFromMappingInfo(fileName)
                                If String.IsNullOrEmpty(nodeId) Then
                                    nodeId = ROOTNODE_ID
                                End If
                                Try
                                    ' Values follow the column order set in InitDataSet: nodeid,
                                    ' listid (the file name), name, listentry, emplistobj,
                                    ' listfilename and isonfile. A row whose nodeid has no node
                                    ' row, or whose (nodeid, listid) pair repeats, is rejected by
                                    ' the constraints and skipped.
                                    .Rows.Add(nodeId, fileName, theTrimmedDescription, listEntry, _
                                              New EmployeeList(nodeId, fileName, listEntry), _
                                              listEntry.ListFileName, True)
                                    theIndex += 1
                                Catch ex As Exception

                                End Try
                            End With
                        End If
                    Next
                End If

                .AcceptChanges()
            End With
            ' Keeps a detached copy of the freshly loaded lists that later edits of dtlists do not
            ' touch.
            dtListsBU = DS.Tables("dtlists").Copy()

        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the nodeid of the first mapping row whose listid equals the given value, or an empty
    ''' string when nothing matches or the lookup throws.
    ''' </summary>
    Private Function GetCollectionIDForNodeIDFromMappingInfo(ByVal nodeID As String) As String
        Dim result As String = String.Empty
        Try
            ' Single quotes are doubled for the filter syntax, and Nothing becomes an empty
            ' string. For example, O'Hara.lst gives "listid = 'O''Hara.lst'".
            Dim theExpression As String = "listid = '" & If(nodeID, String.Empty).Replace("'", "''") & "'"
            Dim theCollections As DataRow() = CurrCollectionsListMappingInfo.EmployeeListsDataTable.Select(theExpression)

            If theCollections IsNot Nothing AndAlso theCollections.Length > 0 Then
                ' CStr throws on a DBNull nodeid, and the Catch then leaves the empty result.
                result = CStr(theCollections(0)("nodeid"))
            End If

        Catch ex As Exception
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Rebuilds the whole tree from DS: one top-level node per dtnodes row and one child per
    ''' related dtlists row, in table order.
    ''' </summary>
    Private Sub RefreshTree()

        Try
            '***
            '*** Clear the tree control
            '***
            treeEmp.Nodes.Clear()

            '***
            '*** Add the current nodes
            '*** and their respective lists
            '***
            With DS.Tables("dtnodes")
                ' Shared tooltip for editable list nodes; read-only lists get their own text
                ' below.
                Dim theEmpListCollectionDescription As String = "Double-click to view employees in this list" & vbCrLf & "Right-click to view list-management options"
                Dim theDR As DataRow
                For Each theDR In .Rows
                    Dim theNewTreeNode As New TreeNode(CStr(theDR("name")))
                    ' Handlers reach the backing row through Tag. InvokeEmployeeListSearch reads
                    ' nodeid and listid from a list node's row.
                    theNewTreeNode.Tag = theDR
                    treeEmp.Nodes.Add(theNewTreeNode)

                    '***
                    '*** Add all the lists for current theNodeTL node
                    '***
                    Dim theCurrListNode As New TreeNode
                    Dim theChildrenNodes() As DataRow
                    ' Uses the rlnlists relation to get the lists whose nodeid matches this
                    ' collection's row.
                    theChildrenNodes = theDR.GetChildRows("rlnlists")
                    If theChildrenNodes IsNot Nothing Then
                        For Each theChildNodeDR As DataRow In theChildrenNodes
                            Dim theListDescription As String = theChildNodeDR("name").ToString()
                            theCurrListNode = theNewTreeNode.Nodes.Add(theListDescription)
                            theCurrListNode.ToolTipText = theEmpListCollectionDescription
                            theCurrListNode.Tag = theChildNodeDR
                            ' Tag is set before this call, so IsListEditable can inspect the
                            ' list's row.
                            If (IsListEditable(theCurrListNode) = False) Then
                                theCurrListNode.Text = theListDescription & "( Readonly)"
                                theCurrListNode.ToolTipText = "Double-click to view employees in this list" _
                                    & vbCrLf & "This list is readonly (legacy format) and can't be modified, renamed or deleted using this interface"

                            End If
                        Next
                    End If
                Next
                ' Set after all nodes exist, so GetRootNode can find the root among them.
                GetRootNode.ToolTipText = "This is the root node and can't be renamed or removed"
                treeEmp.ExpandAll()
            End With

        Catch ex As System.Exception

        End Try

    End Sub

    '#Region "Employee"

    Private Sub InvokeEmployeeListSearch(ByVal theDistrict As String, ByVal theEmployeeList As Employee.EMPLOYEE_LIST, ByVal invokingNode As TreeNode)
        ' A Static local keeps its value between calls and is shared by every call to this
        ' overload. It blocks re-entry while Application.DoEvents below lets further UI events
        ' run, such as a second double-click.
        Static IsInvokeEmployeeListSearchActive As Boolean = False

        If IsInvokeEmployeeListSearchActive = True Then Exit Sub

        Try

            IsInvokeEmployeeListSearchActive = True

            ' Saves the main form's status text before this routine shows its own progress
            ' messages.
            mainFormStatus = EntryPoint._mainForm.GetStatusMessage()
            DisplayStatus("Retrieving employee list...")
            ' Lets the status message paint before the blocking server call.
            Application.DoEvents()

            Dim theEmpArray As Employee.EMP_DATA()
            ' Fetches the list's employees for the given district, using the list file name as the
            ' server-side key.
            theEmpArray = Employee.GetEmployeesInList(EntryPoint._MySocketProxy, theDistrict, theEmployeeList.ListFileName)

            If EmployeeSearchManager.IsAdditionalFieldsConfigurationEnabled Then
                theEmpArray = Employee.UpdateAdditionalPropertiesOfEmployeeArray(theEmpArray)
            End If

            ''Check if the List is already retrieved from the server.
            Dim uniqueKeyForListCheck As String = theDistrict + theEmployeeList.ListFileName
            ' Records that this district and list file have been fetched; RefreshEmployeeLists
            ' empties the record. A failure here reaches the outer Catch, which reports it as
            ' "Unable to display list".
            _currEmployeeListRetrievedDictionary.Add(uniqueKeyForListCheck, True)

            Dim numEmployees As Integer = 0
            If Not (theEmpArray Is Nothing) Then
                numEmployees = theEmpArray.Length

                ' The invoking node must be a list node whose Tag holds a dtlists row; its nodeid
                ' and listid tell AddEmployeesToList which list the employees belong to.
                Dim currentDataRow As DataRow = TryCast(invokingNode.Tag, DataRow)
                Dim currentColectionID As String = CStr(currentDataRow("nodeid"))
                Dim currentListID As String = CStr(currentDataRow("listid"))

                AddEmployeesToList(currentColectionID, currentListID, theEmpArray)
            End If


            Dim dupEmps As Employee.EMP_DATA() = Nothing

            ' While this is False the else branch runs: the fetched array replaces CurrEmployeeSet
            ' instead of being merged with rows already in the grid.
            Dim CHECK_FOR_DUPLICATES As Boolean = False
            If CHECK_FOR_DUPLICATES Then

                dupEmps = GetNewEmployees(theEmpArray)
                If Not (dupEmps Is Nothing) Then
                    If CurrEmployeeSet IsNot Nothing Then
                        CurrEmployeeSet = MergeEmpDataArrays(CurrEmployeeSet, dupEmps)
                    Else
                        CurrEmployeeSet = dupEmps
                    End If
                End If

            Else
                ' CurrEmployeeSet now refers to the same array, so the sort below also reorders
                ' theEmpArray.
                CurrEmployeeSet = theEmpArray
            End If

            If Not (theEmpArray Is Nothing) Then
                If CHECK_FOR_DUPLICATES = False Then
                    Array.Sort(CurrEmployeeSet, New Employee.EmployeeSorterByName())
                ElseIf Not (dupEmps Is Nothing) Then
                    Array.Sort(CurrEmployeeSet, New Employee.EmployeeSorterByName())
                End If
            End If

            If Not (theEmpArray Is Nothing) Then

                If CHECK_FOR_DUPLICATES = True Then
                    If dupEmps Is Nothing Then
                        Try
                            CloseProgress()
                        Catch ex As Exception

                        End Try


                        If numEmployees = 0 Then
                            DisplayStatus("No records found")
                        Else
                            DisplayStatus("Search complete. " & numEmployees.ToString & " record(s) found are already displayed.")
                        End If
                        IsInvokeEmployeeListSearchActive = False
                        Exit Sub
                    End If
                End If

                Try
                    ' The grid is cleared before it is refilled, so it shows only the new set.
                    grdResults.Rows.Clear()
                Catch ex As Exception

                End Try

                ' The second argument is False, and the whole sorted set is displayed.
                ShowSearchResults(CurrEmployeeSet, False)

                If CHECK_FOR_DUPLICATES = True Then
                    If (numEmployees - dupEmps.Length > 0) Then
                        DisplayStatus("Search complete. " & dupEmps.Length.ToString & " new record(s) found.")
                    Else
                        DisplayStatus("Search complete. " & dupEmps.Length.ToString & " record(s) found.")
                    End If
                Else
                    ' For example, a list of 25 employees shows "Search complete. 25 record(s)
                    ' found."
                    DisplayStatus("Search complete. " & numEmployees.ToString & " record(s) found.")
                End If

                Application.DoEvents()

                Try
                    ' SortOrder.None is passed, leaving the rows in the name order from
                    ' Array.Sort.
                    grdResults.SortByColumn(0, SortOrder.None)
                Catch ex As System.Exception

                End Try
            Else

                Try
                    ' A Nothing result from the server empties the grid and reports no records.
                    grdResults.Rows.Clear()
                Catch ex As Exception

                End Try

                Try
                    CloseProgress()
                Catch ex As Exception

                End Try


                DisplayStatus("No records found")
            End If

        Catch ex As System.Exception
            IsInvokeEmployeeListSearchActive = False
            DisplayStatus("Unable to display list: " & ex.Message)
        End Try

        ' Clears the main form's status line, and the flag is released whether or not the search
        ' succeeded.
        EntryPoint._mainForm.DisplayStatus(String.Empty)
        IsInvokeEmployeeListSearchActive = False

    End Sub

    ''' <summary>
    ''' Shows an employee array that is already in hand, with the same flow as the overload above
    ''' but no server call, no list record and no dataset update. This overload has its own Static
    ''' flag, so it is not blocked while the other one runs.
    ''' </summary>
    Private Sub InvokeEmployeeListSearch(ByVal theDistrict As String, ByVal existingEmps As Employee.EMP_DATA())
        Static IsInvokeEmployeeListSearchActive As Boolean = False

        If IsInvokeEmployeeListSearchActive Then Exit Sub

        Try

            IsInvokeEmployeeListSearchActive = True

            Dim theEmpArray As Employee.EMP_DATA()
            theEmpArray = existingEmps

            Dim numEmployees As Integer = 0
            If theEmpArray IsNot Nothing Then
                numEmployees = theEmpArray.Length
            End If

            Dim dupEmps As Employee.EMP_DATA() = Nothing

            Dim CHECK_FOR_DUPLICATES As Boolean = False
            If CHECK_FOR_DUPLICATES Then

                dupEmps = GetNewEmployees(theEmpArray)
                If dupEmps IsNot Nothing Then
                    If CurrEmployeeSet IsNot Nothing Then
                        CurrEmployeeSet = MergeEmpDataArrays(CurrEmployeeSet, dupEmps)
                    Else
                        CurrEmployeeSet = dupEmps
                    End If
                End If

            Else
                ' The caller's array becomes CurrEmployeeSet itself, so the sort below reorders
                ' the caller's array too.
                CurrEmployeeSet = theEmpArray
            End If

            If theEmpArray IsNot Nothing Then
                If CHECK_FOR_DUPLICATES = False Then
                    Array.Sort(CurrEmployeeSet, New Employee.EmployeeSorterByName())
                ElseIf dupEmps IsNot Nothing Then
                    Array.Sort(CurrEmployeeSet, New Employee.EmployeeSorterByName())
                End If
            End If

            If theEmpArray IsNot Nothing Then
                If CHECK_FOR_DUPLICATES = True Then
                    If dupEmps Is Nothing Then
                        Try
                            CloseProgress()
                        Catch ex As Exception

                        End Try


                        If numEmployees = 0 Then
                            DisplayStatus("No records found")
                        Else
                            DisplayStatus("Search complete. " & numEmployees.ToString & " record(s) found are already displayed.")
                        End If
                        IsInvokeEmployeeListSearchActive = False
                        Exit Sub
                    End If
                End If

                Try
                    grdResults.Rows.Clear()
                Catch ex As Exception

                End Try

                ShowSearchResults(CurrEmployeeSet, False)

                If CHECK_FOR_DUPLICATES = True Then
                    If (numEmployees - dupEmps.Length > 0) Then
                        DisplayStatus("Search complete. " & dupEmps.Length.ToString & " new record(s) found.")
                    Else
                        DisplayStatus("Search complete. " & dupEmps.Length.ToString & " record(s) found.")
                    End If
                Else
                    ' The count is the length of the array passed in, or 0 when it is Nothing.
                    DisplayStatus("Search complete. " & numEmployees.ToString & " record(s) found.")
                End If

                Application.DoEvents()

                Try
                    grdResults.SortByColumn(0, SortOrder.None)
                Catch ex As System.Exception

                End Try
            Else

                Try
                    grdResults.Rows.Clear()
                Catch ex As Exception

                End Try

                Try
                    CloseProgress()
                Catch ex As Exception

                End Try


                DisplayStatus("No records found")
            End If

        Catch ex As System.Exception
            IsInvokeEmployeeListSearchActive = False
            DisplayStatus("Unable to display list: " & ex.Message)
        End Try

        EntryPoint._mainForm.DisplayStatus(String.Empty)
        IsInvokeEmployeeListSearchActive = False

    End Sub

    ''' <summary>
    ''' Returns the employees whose DI0SSNKey is not in any grid row, in input order. It returns
    ''' Nothing when the input is Nothing or when every employee is already shown.
    ''' </summary>
    Private Function GetNewEmployees(ByVal emps As Employee.EMP_DATA()) As Employee.EMP_DATA()
        If emps Is Nothing Then Return Nothing

        Dim theNewEmployeeSet As Employee.EMP_DATA() = Nothing
        Dim theIndex As Integer = 0
        Dim currEmp As Employee.EMP_DATA
        For Each currEmp In emps
            If IsEmployeeInGrid(currEmp) = False Then
                ' The array grows by one slot per new employee. For example, three inputs with one
                ' already in the grid give an array of two.
                ReDim Preserve theNewEmployeeSet(theIndex)
                theNewEmployeeSet(theIndex) = currEmp
                theIndex += 1
            End If
        Next

        Return theNewEmployeeSet
    End Function

    ''' <summary>
    ''' Splits the input into employees that are new to the grid (returned) and those already in it
    ''' (written to opDuplicateEmps).
    ''' </summary>
    Private Function GetNewEmployees(ByVal emps As Employee.EMP_DATA(), ByRef opDuplicateEmps As Employee.EMP_DATA()) As Employee.EMP_DATA()
        If emps Is Nothing Then Return Nothing

        Dim theNewEmployeeSet As Employee.EMP_DATA() = Nothing
        Dim theIndex As Integer = 0
        Dim theIndexDup As Integer = 0
        Dim currEmp As Employee.EMP_DATA
        For Each currEmp In emps
            If IsEmployeeInGrid(currEmp) = True Then
                ' The first duplicate resizes opDuplicateEmps to one slot and overwrites slot 0,
                ' so the caller's earlier contents do not accumulate. If there are no duplicates,
                ' the caller's array is left unchanged.
                ReDim Preserve opDuplicateEmps(theIndexDup)
                opDuplicateEmps(theIndexDup) = currEmp
                theIndexDup += 1
            Else
                ReDim Preserve theNewEmployeeSet(theIndex)
                theNewEmployeeSet(theIndex) = currEmp
                theIndex += 1
            End If
        Next

        Return theNewEmployeeSet
    End Function

    Private Function IsEmployeeInGrid(ByVal emp As Employee.EMP_DATA) As Boolean
        ' Errors do not stop the scan; execution resumes at the next statement.
        On Error Resume Next


        With grdResults
            If (.Rows Is Nothing) Then
                Return False
            End If
            If .Rows.Count < 1 Then Return False
            Dim theRow As DataGridViewRow
            ' Linear scan comparing each row's Tag, as EMP_DATA, with the employee by DI0SSNKey
            ' only; other fields are ignored.
            For Each theRow In .Rows
                Dim theRowEmpDat As Employee.EMP_DATA = CType(theRow.Tag, Employee.EMP_DATA)
                If theRowEmpDat.DI0SSNKey = emp.DI0SSNKey Then
                    Return True
                End If
            Next theRow
        End With

        Return False

    End Function

    ''' <summary>
    ''' Returns the grid index of the first row whose employee key matches, or -1 when the grid is
    ''' empty, no row matches or reading a row throws.
    ''' </summary>
    Private Function getGridRowForEmployee(ByVal emp As Employee) As Integer
        Dim index As Integer = -1
        Try
            If grdResults.RowCount > 0 Then
                For Each dr As DataGridViewRow In grdResults.Rows
                    Dim Emp1 As Employee.EMP_DATA = CType(dr.Tag, Employee.EMP_DATA)

                    If Emp1.DI0SSNKey = emp.DI0SSNKey Then
                        index = dr.Index
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
        Return index
    End Function

    ''' <summary>
    ''' Same search as the overload above, for an EMP_DATA value instead of an Employee.
    ''' </summary>
    Private Function getGridRowForEmployee(ByVal emp As Employee.EMP_DATA) As Integer
        Dim index As Integer = -1
        Try
            If grdResults.RowCount > 0 Then
                For Each dr As DataGridViewRow In grdResults.Rows
                    Dim Emp1 As Employee.EMP_DATA = CType(dr.Tag, Employee.EMP_DATA)

                    If Emp1.DI0SSNKey = emp.DI0SSNKey Then
                        index = dr.Index
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception

        End Try
        Return index
    End Function

End Class
