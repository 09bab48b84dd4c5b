' Employee-list membership is held in the in-memory table dtEmployees, one row per collection ID,
' list ID and employee key. The add and remove methods work at three levels: by tree node, by list
' ID under ROOTNODE_ID, or by an explicit collection and list pair, and the array forms loop over
' the single ones. Before employees are added to a list that is already on file, its current
' members are fetched once from the server, recorded in _currEmployeeListRetrievedDictionary and
' merged in. This keeps the local table holding the whole list. SaveData rewrites the mapping
' tables first, then SaveEmployeeListsEx sends one add or replace request per list and one delete
' request per removed list. Only after full success does SaveData refresh the views and persist
' the mapping.
Imports TELTANORSystem
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.QSSNETShared
Imports TELTANORSystem.GUI.Controls
Imports System.Windows.Forms
Imports System.Drawing
Partial Public Class dlgEmployeeListEditor
    Inherits System.Windows.Forms.Form

#Region "SAVE"
    ''' <summary>
    ''' Returns True only when a new row is actually added. An empty key or an existing row with the
    ''' same collection, list and key gives False, so adding the same employee twice leaves one row.
    ''' Any exception, including one from the row add, is swallowed and reported as False. Row
    ''' columns are added in the order collection ID, list ID, employee key, employee data object.
    ''' </summary>
    Private Function AddEmployeeToList(ByVal colID As String, ByVal listID As String, ByVal empData As Employee.EMP_DATA) As Boolean
        Dim isSuccess As Boolean = False
        Try
            Dim key As String = empData.DI0SSNKey
            If String.IsNullOrEmpty(key) Then Return isSuccess
            ' This check keeps at most one row per employee in a given list, so
            ' RemoveEmployeeFromList never has to deal with partial duplicates.
            If DoesEmployeeExistInList(colID, listID, key) Then
                Return isSuccess
            End If

            With dtEmployees
                Try
                    .Rows.Add(colID, listID, key, empData)
                    isSuccess = True
                Catch exAdd As Exception

                End Try

            End With

        Catch ex As Exception

        End Try

        Return isSuccess
    End Function

    ''' <summary>
    ''' Overload for lists that sit directly under the root: it supplies ROOTNODE_ID as the
    ''' collection ID.
    ''' </summary>
    Private Function AddEmployeeToList(ByVal listID As String, ByVal empData As Employee.EMP_DATA) As Boolean
        Return AddEmployeeToList(ROOTNODE_ID, listID, empData)
    End Function

    ''' <summary>
    ''' Derives the collection and list IDs from the tree node. It returns False for Nothing or for
    ''' any node that IsNodeAnEmployeeList rejects.
    ''' </summary>
    Private Function AddEmployeeToList(ByVal theListNode As TreeNode, ByVal empData As Employee.EMP_DATA) As Boolean
        Dim isSuccess As Boolean = False

        Try
            If theListNode Is Nothing Then Return isSuccess
            If IsNodeAnEmployeeList(theListNode) = False Then Return isSuccess

            Dim strColID As String = GetCollectionIDFromListNode(theListNode)
            Dim strListID As String = GetListIDForNode(theListNode)
            isSuccess = AddEmployeeToList(strColID, strListID, empData)
        Catch ex As Exception

        End Try

        Return isSuccess
    End Function

    ''' <summary>
    ''' Removes every row matching the collection, list and employee key. It returns True only when
    ''' at least one row matched, and False for an empty key, no match or any exception.
    ''' </summary>
    Private Function RemoveEmployeeFromList(ByVal colID As String, ByVal listID As String, ByVal empData As Employee.EMP_DATA) As Boolean
        Dim isSuccess As Boolean = False
        Try

            Dim key As String = empData.DI0SSNKey
            If String.IsNullOrEmpty(key) Then Return isSuccess

            Dim strCrit As String = "nodeid = '" & colID & "' AND listid = '" & listID & "' AND empid = '" & key & "'"
            ' DataTable.Select returns an array of the matching rows rather than a live view, so
            ' removing those rows from the table inside the loop does not disturb the iteration.
            Dim dRows() As DataRow = dtEmployees.Select(strCrit)
            If dRows Is Nothing Then Return isSuccess
            If dRows.Length <= 0 Then Return isSuccess

            For Each dRow As DataRow In dRows
                dtEmployees.Rows.Remove(dRow)
            Next

            isSuccess = True

        Catch ex As Exception

        End Try

        Return isSuccess
    End Function

    ''' <summary>
    ''' Returns False for a Nothing or empty array, otherwise True once the loop finishes. This
    ''' holds even when individual adds return False because of duplicates.
    ''' </summary>
    Private Function AddEmployeesToList(ByVal colID As String, ByVal listID As String, ByVal empData() As Employee.EMP_DATA) As Boolean
        Dim isSuccess As Boolean = False
        Try
            If empData Is Nothing Then Return isSuccess
            If empData.Length <= 0 Then Return isSuccess
            Dim theListNode As TreeNode = GetListNodeFromListID(colID, listID)
            ' The list node's Tag holds the list's DataRow, whose "listentry" column carries the
            ' EMPLOYEE_LIST; a node without such a Tag throws and yields False.
            Dim theEmpList As Employee.EMPLOYEE_LIST = CType(theListNode.Tag, DataRow)("listentry")

            ' Members are fetched from the server only for lists already on file whose contents
            ' have not yet been loaded for the current UserDiNo. New lists have nothing to fetch,
            ' and a list already fetched is not fetched again.
            If IsEmpListOnFile(theEmpList) AndAlso WasEmployeesListRetrievedForList(theEmpList) = False Then

                'before adding employees to this list, lets get the list of employees in the list that 
                'we've not already retrieved
                Dim empLst() As Employee.EMP_DATA = Employee.GetEmployeesInList(_mySocketProxy, TELTANORClass.UserDiNo, theEmpList.ListFileName)
                If SolteZa.EmployeeSearchManager.IsAdditionalFieldsConfigurationEnabled Then
                    empLst = Employee.UpdateAdditionalPropertiesOfEmployeeArray(empLst)
                End If
                ' The key is UserDiNo concatenated with the file name, the same form
                ' WasEmployeesListRetrievedForList checks. The guard above keeps Dictionary.Add
                ' from seeing the same key twice, which would throw.
                Dim theDistNoListKey As String = TELTANORClass.UserDiNo & theEmpList.ListFileName
                _currEmployeeListRetrievedDictionary.Add(theDistNoListKey, True)
                ' Server members come first and new entries whose key is already present are
                ' dropped. For example, server members A, B plus new B, C yield A, B, C.
                empData = MergeEmpDataArrays(empLst, empData)
            End If

            For Each empDatum As Employee.EMP_DATA In empData
                If String.IsNullOrEmpty(empDatum.DI0SSNKey) Then Continue For

                AddEmployeeToList(colID, listID, empDatum)
            Next
            isSuccess = True
        Catch ex As Exception

        End Try

        Return isSuccess
    End Function

    ''' <summary>
    ''' Overload for lists under the root: it supplies ROOTNODE_ID as the collection ID.
    ''' </summary>
    Private Function AddEmployeesToList(ByVal listID As String, ByVal empData() As Employee.EMP_DATA) As Boolean
        Return AddEmployeesToList(ROOTNODE_ID, listID, empData)
    End Function

    ''' <summary>
    ''' Resolves collection and list IDs from the node and delegates. It returns False for Nothing
    ''' or for a node that is not an employee list.
    ''' </summary>
    Private Function AddEmployeesToList(ByVal theListNode As TreeNode, ByVal empData() As Employee.EMP_DATA) As Boolean
        Dim isSuccess As Boolean = False

        Try
            If theListNode Is Nothing Then Return isSuccess
            If IsNodeAnEmployeeList(theListNode) = False Then Return isSuccess

            Dim strColID As String = GetCollectionIDFromListNode(theListNode)
            Dim strListID As String = GetListIDForNode(theListNode)
            isSuccess = AddEmployeesToList(strColID, strListID, empData)
        Catch ex As Exception

        End Try

        Return isSuccess
    End Function

    ''' <summary>
    ''' Each employee is removed independently. The result is True once the loop ends, whether or
    ''' not any row was found.
    ''' </summary>
    Private Function RemoveEmployeesFromList(ByVal colID As String, ByVal listID As String, ByVal empData() As Employee.EMP_DATA) As Boolean
        Dim isSuccess As Boolean = False

        Try
            If empData Is Nothing Then Return isSuccess
            If empData.Length <= 0 Then Return isSuccess

            For Each empDatum As Employee.EMP_DATA In empData
                RemoveEmployeeFromList(colID, listID, empDatum)
            Next

            isSuccess = True
        Catch ex As Exception

        End Try

        Return isSuccess
    End Function

    ''' <summary>
    ''' Builds an order-preserving union keyed on DI0SSNKey, so the first occurrence wins and
    ''' entries from empDataA precede those from empDataB. Duplicates within a single array are
    ''' dropped as well. The result is Nothing when both inputs are Nothing or empty.
    ''' </summary>
    Private Function MergeEmpDataArrays(ByVal empDataA() As Employee.EMP_DATA, ByVal empDataB() As Employee.EMP_DATA) As Employee.EMP_DATA()
        Dim theEmpDataSet() As Employee.EMP_DATA = Nothing
        Dim theDiNoSsns() As String = Nothing
        Dim index As Integer = 0
        Try
            If empDataA IsNot Nothing Then
                For Each empDatum As Employee.EMP_DATA In empDataA
                    Dim diNoSSN As String = empDatum.DI0SSNKey
                    ' theDiNoSsns runs parallel to theEmpDataSet index for index, so key lookups
                    ' search this string array instead of the structures. Both arrays grow by one
                    ' element per kept entry.
                    If theDiNoSsns Is Nothing OrElse Array.IndexOf(theDiNoSsns, diNoSSN) < 0 Then
                        ReDim Preserve theDiNoSsns(0 To index)
                        ReDim Preserve theEmpDataSet(0 To index)
                        theDiNoSsns(index) = diNoSSN
                        theEmpDataSet(index) = empDatum
                        index += 1
                    End If
                Next
            End If

            If empDataB IsNot Nothing Then
                For Each empDatum As Employee.EMP_DATA In empDataB
                    Dim diNoSSN As String = empDatum.DI0SSNKey
                    If theDiNoSsns Is Nothing OrElse Array.IndexOf(theDiNoSsns, diNoSSN) < 0 Then
                        ReDim Preserve theDiNoSsns(0 To index)
                        ReDim Preserve theEmpDataSet(0 To index)
                        theDiNoSsns(index) = diNoSSN
                        theEmpDataSet(index) = empDatum
                        index += 1
                    End If
                Next
            End If


        Catch ex As Exception

        End Try

        Return theEmpDataSet
    End Function


    ''' <summary>
    ''' True when the district plus file name, concatenated without a separator, was recorded after
    ''' a server fetch.
    ''' </summary>
    Private Function WasEmployeesListRetrievedForList(ByVal dist As String, ByVal empList As Employee.EMPLOYEE_LIST) As Boolean
        Dim theDistNoListKey As String = dist & empList.ListFileName
        If _currEmployeeListRetrievedDictionary.ContainsKey(theDistNoListKey) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Checks against the logged-in user's UserDiNo, the same district used when the key is
    ''' recorded.
    ''' </summary>
    Private Function WasEmployeesListRetrievedForList(ByVal empList As Employee.EMPLOYEE_LIST) As Boolean
        Return WasEmployeesListRetrievedForList(TELTANORClass.UserDiNo, empList)
    End Function

    ''' <summary>
    ''' Flags every row in dtNodes as on file. SaveData calls it only after the server save and
    ''' mapping persistence have succeeded.
    ''' </summary>
    Private Function UpdateCollectionsDataTableIsOnFileStatus() As Boolean
        Try
            Dim drNodes() As DataRow = dtNodes.Select()
            If drNodes Is Nothing OrElse drNodes.Length <= 0 Then Return Nothing

            For Each drNode As DataRow In drNodes
                drNode("isonfile") = True
            Next

        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Returns True only when every list request and every delete request succeeds. The first
    ''' failed request shows a status message and returns False. Requests already sent before that
    ''' point stay sent. A Nothing result from the table select counts as success.
    ''' </summary>
    Private Function SaveEmployeeListsEx(ByVal sender As Object, ByVal e As EventArgs) As Boolean
        Dim isSuccess As Boolean = False
        Try
            Dim drLists() As DataRow = dtLists.Select

            If drLists Is Nothing Then Return True

            For Each drList As DataRow In drLists

                ' Lists whose EmployeeList object is not in the new format are skipped, so no
                ' request is sent for them.
                If TryCast(drList("emplistobj"), dlgEmployeeListEditor.EmployeeList).IsListInNewFormat = True Then
                    Dim empList As Employee.EMPLOYEE_LIST = drList("listentry")
                    Dim theColID As String = drList("nodeid")
                    Dim theListID As String = drList("listid")

                    ' An on-file list whose members were never loaded is skipped unless it was
                    ' renamed. A renamed one is loaded first, so the replace request below carries
                    ' its full membership and not just the locally known rows.
                    If (Me.WasEmployeesListRetrievedForList(empList) = False) AndAlso IsEmpListOnFile(empList) Then
                        If WasListRenamed(theListID) = False Then Continue For

                        Dim theDistNo As String = TELTANORClass.UserDiNo
                        Dim theFileName As String = empList.ListFileName
                        Dim driRetrieved() As Employee.EMP_DATA =
                                                Employee.GetEmployeesInList(_mySocketProxy, theDistNo, theFileName)

                        If SolteZa.EmployeeSearchManager.IsAdditionalFieldsConfigurationEnabled Then
                            driRetrieved = Employee.UpdateAdditionalPropertiesOfEmployeeArray(driRetrieved)
                        End If
                        Dim theDistNoListKey As String = theDistNo & theFileName
                        _currEmployeeListRetrievedDictionary.Add(theDistNoListKey, True)
                        ' The retrieved key was recorded just above, so this AddEmployeesToList
                        ' call merges the rows without fetching from the server again.
                        AddEmployeesToList(theColID, theListID, driRetrieved)
                    End If

                    ' set emp objects array for the list. 
                    Dim listName As String = drList("name")
                    Dim theEmpsInList() As Employee.EMP_DATA = GetEmployeesInList(theColID, theListID)

                    Dim theEmpIds() As String = Nothing
                    Dim theIndex As Integer = 0

                    'build array of empids
                    If theEmpsInList IsNot Nothing Then
                        For Each empDatum As Employee.EMP_DATA In theEmpsInList
                            ReDim Preserve theEmpIds(0 To theIndex)
                            ' Each ID is the district, passed through GetFixedLengthString with
                            ' length 3 and fill character "0", followed directly by the SSN.
                            Dim theDistSSN As String = CoreRoutines.GetFixedLengthString(empDatum.District, 3, "0"c, False) & empDatum.SSN
                            theEmpIds(theIndex) = theDistSSN
                            theIndex += 1
                        Next
                    End If

                    Dim isOnFile As Boolean = drList("isonfile")
                    Dim updReq As EmployeeListUpdateRequestParms
                    ' Mode A is used for lists not yet on file and mode R for lists already on
                    ' file. Either way the request carries the full ID array built above.
                    If isOnFile = False Then
                        updReq = New EmployeeListUpdateRequestParms(EmployeeListUpdateMode.A, empList.ListFileName,
                                                                    listName, theEmpIds)
                    Else
                        updReq = New EmployeeListUpdateRequestParms(EmployeeListUpdateMode.R, empList.ListFileName,
                                                                    listName, theEmpIds)
                    End If

                    Dim updRes As EmployeeListUpdateResult = AddUpdateDeleteEmployeeList(_mySocketProxy, updReq)

                    ' A failure stops the whole save. Later lists and all deletions are not sent,
                    ' and isSuccess is still False when the function exits.
                    If updRes.Successful = False Then
                        If String.IsNullOrEmpty(updRes.ErrorMessage) Then
                            DisplayStatus("Error saving list. No specific info from server")
                        Else
                            DisplayStatus(Trim(updRes.ErrorMessage))
                        End If
                        Exit Function
                    End If

                    ' A newly added list receives its ID from the server, which is fixed to 8
                    ' characters with space fill. The mapping table rows written earlier by
                    ' SaveData are then switched from the local ID to that new ID.
                    If isOnFile = False Then
                        Dim origListID As String = drList("listid")
                        Dim newListID As String = CoreRoutines.GetFixedLengthString(updRes.newListID, 8, " "c, True)
                        ChangeListIDInListCollectionMappingTable(origListID, newListID)
                    End If
                End If
            Next

            ' update server for those lists that have been deleted
            Dim listIDsToDelete() As String = GetDeletedEmployeeListIDs()
            If listIDsToDelete IsNot Nothing Then
                For Each listID As String In listIDsToDelete
                    ' The value passed here is the list file name returned by
                    ' GetDeletedEmployeeListIDs, and the name argument is left empty.
                    Dim updReq = New EmployeeListUpdateRequestParms(EmployeeListUpdateMode.D, listID, String.Empty)

                    ' Each deletion is sent once. Returns False on the first failed deletion.
                    Dim updRes As EmployeeListUpdateResult = AddUpdateDeleteEmployeeList(_mySocketProxy, updReq)

                    If updRes.Successful = False Then
                        If String.IsNullOrEmpty(updRes.ErrorMessage) Then
                            DisplayStatus("Error deleting list. No specific info from server")
                        Else
                            DisplayStatus(Trim(updRes.ErrorMessage))
                        End If
                        Exit Function
                    End If
                Next
            End If

            isSuccess = True
        Catch ex As Exception

        End Try

        Return isSuccess
    End Function

    ''' <summary>
    ''' A list counts as deleted when it is marked on file in the backup table dtListsBU and its
    ''' list ID no longer appears in dtLists. The method returns the file names of such lists, or
    ''' Nothing when there are none. Because matching is by ID, a renamed list is not reported here.
    ''' </summary>
    Private Function GetDeletedEmployeeListIDs() As String()
        Dim theListIDs() As String = Nothing
        Dim index As Integer = 0
        Try
            Dim strCriteria As String = "isonfile = 'True'"
            Dim driLists() As DataRow = dtListsBU.Select(strCriteria)

            If driLists.Length <= 0 Then Return theListIDs

            For Each driList As DataRow In driLists
                ' The list ID is quoted as a string literal in the DataTable.Select filter,
                ' matching the column's stored value exactly, padding included.
                strCriteria = "listid = '" & CStr(driList("listid")) & "'"
                Dim driFoundLists() As DataRow = dtLists.Select(strCriteria)
                If driFoundLists.Length <= 0 Then
                    ReDim Preserve theListIDs(0 To index)
                    Dim theEmpList As Employee.EMPLOYEE_LIST = driList("listentry")
                    theListIDs(index) = theEmpList.ListFileName
                    index += 1
                End If
            Next

        Catch ex As Exception

        End Try

        Return theListIDs
    End Function

    ''' <summary>
    ''' Compares the trimmed names stored for the same list ID in dtListsBU and dtLists. A list
    ''' missing from either table counts as not renamed. Leading and trailing spaces are ignored, so
    ''' "Sales " against "Sales" gives False.
    ''' </summary>
    Private Function WasListRenamed(ByVal listID As String) As Boolean
        Dim wasRenamed As Boolean = False
        Try
            Dim strCrit As String = "listid = '" & listID & "'"
            Dim drListsBU() As DataRow = dtListsBU.Select(strCrit)
            If drListsBU.Length <= 0 Then Return wasRenamed

            Dim drLists() As DataRow = dtLists.Select(strCrit)
            If drLists.Length <= 0 Then Return wasRenamed

            Dim refListName As String = Trim(drListsBU(0)("name"))
            Dim listName As String = Trim(drLists(0)("name"))

            Return listName <> refListName
        Catch ex As Exception

        End Try

        Return wasRenamed
    End Function

#End Region

#Region "PROPERTIES"
    Public Property CurrAvailableEmployeeLists() As Employee.EMPLOYEE_LIST()
        Get
            Return _currAvailableEmployeeLists
        End Get
        Private Set(ByVal value() As Employee.EMPLOYEE_LIST)
            _currAvailableEmployeeLists = value
        End Set
    End Property

    Public ReadOnly Property CurrCollectionsListMappingInfo() As CollectionListMappingObject
        Get
            Return _currCollectionsListMappingInfo
        End Get
    End Property

    Public Property CurrEmployeeSet() As Employee.EMP_DATA()
        Get
            Return _currEmployeeSet
        End Get
        Private Set(ByVal empSet() As Employee.EMP_DATA)
            _currEmployeeSet = empSet
        End Set
    End Property

    ''' <summary>
    ''' Assigning the node also re-highlights the active list in the tree, so callers need no
    ''' separate refresh.
    ''' </summary>
    Public Property CurrActiveEmployeeListNode() As TreeNode
        Get
            Return _currActiveEmployeeListNode
        End Get
        Private Set(ByVal value As TreeNode)
            _currActiveEmployeeListNode = value
            HighlightCurrentlyActiveEmployeeList()
        End Set
    End Property

    Public Property CurrSelectedNodesEditMode() As TreeNode()
        Get
            Return _currSelectedNodesEditMode
        End Get
        Private Set(ByVal value() As TreeNode)
            _currSelectedNodesEditMode = value
        End Set
    End Property

    ''' <summary>
    ''' The only property here whose setter is public.
    ''' </summary>
    Public Property GridEditMode() As Boolean
        Get
            Return _gridEditMode
        End Get
        Set(ByVal value As Boolean)
            _gridEditMode = value
        End Set
    End Property

#End Region

#Region "EVENT HANDLERS"
    ''' <summary>
    ''' Adjusts grdResults columns from the global employee search field settings. Additional fields
    ''' get columns keyed by FieldID, created on demand and aligned by field type. Permanent fields
    ''' map to fixed grid positions. Columns of unused additional fields are removed. colExtRef is
    ''' unfrozen while columns are reordered, and the Finally block puts it back after column 5 if
    ''' it was visible.
    ''' </summary>
    Private Sub EnforceEmployeeSearchSettings()
        Dim isEXO_SNN As Boolean = False
        Try

            isEXO_SNN = colExtRef.Visible
            colExtRef.Frozen = False

        Catch ex As Exception

        End Try

        Try
            Dim theEmpSearchInfo As EmployeeSearchManager.EmployeeSearchFieldsInfo =
                EmployeeSearchManager.EmployeeSearchFieldsInfo.GlobalEmployeeSearchFieldsInfo

            Dim thePermanentFields() As EmployeeSearchManager.EmployeeSearchFieldDef =
                    theEmpSearchInfo.PermanentFieldDefs
            Dim theAllEnabledFields() As EmployeeSearchManager.EmployeeSearchFieldDef =
                    theEmpSearchInfo.EnabledFieldDefs
            Dim theUnusedCustFields() As EmployeeSearchManager.EmployeeSearchFieldDef =
                    theEmpSearchInfo.UnusedAdditionalFieldDefs

            ' The sorted copy sets display order through EmployeeSearchFieldDef's own comparison,
            ' while the loop walks the enabled fields in their original order.
            Dim theAdditionalRetrieveableFields(0 To theAllEnabledFields.Length - 1) As EmployeeSearchManager.EmployeeSearchFieldDef
            Array.Copy(theAllEnabledFields, theAdditionalRetrieveableFields, theAllEnabledFields.Length)
            Array.Sort(theAdditionalRetrieveableFields)

            ' get all that are flagged for display and add any additional fields that may not already be present in the grid
            Dim dispIndex As Integer = 0
            Dim theCol As DataGridViewColumn = Nothing
            For Each theDispField As EmployeeSearchManager.EmployeeSearchFieldDef In theAllEnabledFields

                Dim theFieldID As String
                If theDispField.IsAdditionalField = True Then
                    theFieldID = theDispField.FieldID

                    ' add a column for the field if not already present
                    If grdResults.Columns.Contains(theFieldID) = False Then
                        grdResults.Columns.Add(theFieldID, theDispField.CustomColumnHeader)
                    End If

                    ' The first six grid columns come before every configured field, so a field at
                    ' position 0 of the sorted copy gets display index 6.
                    dispIndex = Array.IndexOf(theAdditionalRetrieveableFields, theDispField) + 6
                    theCol = grdResults.Columns(theFieldID)
                Else
                    ' Permanent fields are found by position: a field at index 2 of
                    ' PermanentFieldDefs is grid column 8.
                    Dim fieldIndex As Integer = Array.IndexOf(thePermanentFields, theDispField) + 6
                    dispIndex = Array.IndexOf(theAdditionalRetrieveableFields, theDispField) + 6
                    theCol = grdResults.Columns(fieldIndex)
                End If

                With theCol
                    If theDispField.IsAdditionalField = True Then
                        If theDispField.FieldType = EmployeeSearchManager.FieldDataType.Numeric Then
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                        Else
                            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
                        End If
                    End If

                    .HeaderText = theDispField.CustomColumnHeader
                    .DisplayIndex = dispIndex
                    .Visible = theDispField.IsDisplayed
                End With
            Next

            ' remove additional columns from the grid that are not enabled
            If theUnusedCustFields Is Nothing = False Then
                For Each theUnusedField As EmployeeSearchManager.EmployeeSearchFieldDef In theUnusedCustFields
                    Dim theFieldID As String = theUnusedField.FieldID
                    If grdResults.Columns.Contains(theFieldID) Then
                        grdResults.Columns.Remove(theFieldID)
                    End If
                Next
            End If

            With grdResults
                .EndEdit()
                .RefreshEdit()
            End With

        Catch ex As Exception

        Finally
            ' Runs whether or not the reorder succeeded, so colExtRef is refrozen next to column 5
            ' even after an error.
            Try
                If isEXO_SNN = True Then
                    Dim theCol As DataGridViewColumn = grdResults.Columns(5)
                    colExtRef.DisplayIndex = theCol.DisplayIndex + 1
                    colExtRef.Frozen = True
                End If
            Catch innerEx As Exception
                Stop
            End Try

        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the server save succeeds. On failure the status message set by
    ''' SaveEmployeeListsEx stays visible. The mapping tables are rebuilt before the server save, so
    ''' the list ID change for new lists has rows to update.
    ''' </summary>
    Public Function SaveData(ByVal sender As Object, ByVal e As EventArgs) As Boolean
        Dim isSuccess As Boolean
        Try
            Me.DisplayStatus("Saving data. Please wait...")
            ' Lets the status text paint before the blocking server calls start.
            Application.DoEvents()

            ' Rows whose node ID is '0' are left out of the collections table.
            Dim selCrit As String = "nodeid <> '0'"
            Dim drNodes() As DataRow = dtNodes.Select(selCrit)
            Dim drLists() As DataRow = dtLists.Select
            With CurrCollectionsListMappingInfo
                With .CollectionsDataTable
                    .Rows.Clear()

                    Dim theNodeID As String
                    Dim theNodeDesc As String


                    If drNodes IsNot Nothing AndAlso drNodes.Length > 0 Then
                        For Each drNode As DataRow In drNodes
                            theNodeID = drNode("nodeid")
                            theNodeDesc = drNode("name")
                            ' Every collection row written here is marked True in its third
                            ' column.
                            .Rows.Add(theNodeID, theNodeDesc, True)
                        Next
                    End If

                    .AcceptChanges()
                End With

                With .EmployeeListsDataTable
                    .Rows.Clear()

                    Dim theNodeID As String
                    Dim theListID As String
                    Dim theListName As String

                    If drLists IsNot Nothing AndAlso drLists.Length > 0 Then
                        For Each drList As DataRow In drLists
                            theNodeID = drList("nodeid")
                            theListID = drList("listid")
                            theListName = drList("name")
                            ' Only node and list IDs go into the lists table; list names are sent
                            ' to the server by SaveEmployeeListsEx.
                            .Rows.Add(theNodeID, theListID)
                        Next
                    End If

                    .AcceptChanges()
                End With
            End With

            If SaveEmployeeListsEx(sender, e) Then
                RefreshEmployeeLists()
                RefreshTree()
                ' Persists the mapping only after all server requests succeeded, so the saved
                ' mapping carries server-assigned list IDs.
                _mainForm.SaveEmployeeCollectionListMapping()

                ' Runs last so nodes are flagged on file only after the mapping has been
                ' persisted.
                UpdateCollectionsDataTableIsOnFileStatus()
                Me.DisplayStatus(String.Empty)
                isSuccess = True
            End If

        Catch ex As Exception

        End Try

        Return isSuccess
    End Function

    ''' <summary>
    ''' Sets the column 5 header from _mainForm._GETEMXByte11: "L" or "R" give "Emp/App ID", "B"
    ''' gives "SSN|Emp/App ID", and every other value gives "SSN". colExtRef is shown and frozen
    ''' right after column 5 only when _GETEMXByte19 is "Y" and _GETEMXByte11 is neither "L" nor
    ''' "R". The dialog is then shown, owned by the sender when it is a Form or by _mainForm
    ''' otherwise. A minimized window is restored.
    ''' </summary>
    Public Sub LoadMe(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim frm As Form = TryCast(sender, Form)
            With grdResults
                Select Case _mainForm._GETEMXByte11
                    Case "L", "R"
                        .Columns(5).HeaderText = "Emp/App ID"
                    Case "B"
                        .Columns(5).HeaderText = "SSN|Emp/App ID"
                    Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
                        .Columns(5).HeaderText = "SSN"
                    Case Else
                        .Columns(5).HeaderText = "SSN"
                End Select

                .Columns(5).Visible = True

                Try
                    If _mainForm._GETEMXByte19 = "Y" Then
                        If "LR".Contains(_mainForm._GETEMXByte11) = False Then
                            .Columns("colExtRef").Visible = True
                            With .Columns("colExtRef")
                                .Visible = True
                                .DisplayIndex = grdResults.Columns(5).DisplayIndex + 1
                                .Frozen = True
                            End With
                        End If
                    End If

                Catch ex As Exception

                End Try
            End With

            ' Show is called only when the dialog is hidden, so repeated calls just refresh the
            ' columns and restore the window.
            If Me.Visible = False Then
                If frm IsNot Nothing Then
                    Me.Show(frm)
                Else
                    Me.Show(_mainForm)
                End If
            End If

            If Me.WindowState = FormWindowState.Minimized Then
                Me.WindowState = FormWindowState.Normal
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Applies the saved splitter position from modGlobal.SettingsELETreeWidth. A value
    ''' SplitContainer rejects raises an exception that is ignored, leaving the current layout.
    ''' </summary>
    Private Sub LoadTreeWidth()
        Try
            Dim theWidth As Integer = modGlobal.SettingsELETreeWidth
            SplitContainer1.SplitterDistance = theWidth

        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
