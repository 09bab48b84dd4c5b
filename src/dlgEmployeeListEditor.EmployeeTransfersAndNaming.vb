' Moves employees between the main search grid, other saved lists and the list being edited, and
' keeps the names of new lists and collections unique. The import handlers take employees from the
' main form's grid through a selector dialog, or from another list node. They pass them through
' GetNewEmployees, append what it returns to CurrEmployeeSet, store the merged set against the
' active list node, then redraw grdResults. Removal and export go the other way: matched or
' checked rows of grdResults are taken off the active list, or resolved by key through the service
' proxy and handed to the main form. Lookups run string filter expressions over the in-memory
' tables dtNodes, dtLists, dtEmployees and DS's "dtlists" with its "rlnemployees" relation.
Imports TELTANOR_WCFServiceHost.WCFServiceHostApp
Imports System.Windows.Forms
Imports TELTANORSystem.TELTANORNetBase
Imports System.Threading.Thread
Imports System.ServiceModel
Imports TELTANORDataModel
Partial Public Class dlgEmployeeListEditor
    Inherits System.Windows.Forms.Form

#Region "Common Constants"

#End Region

#Region "Employee Grouping Ops"


    ''' <summary>
    ''' Lets the user pick employees from the main form's grid and merges them into the list being
    ''' edited, then repaints grdResults from the merged set.
    ''' </summary>
    Private Sub ImportSelectedEmployeesFromGrid(ByVal sender As Object, ByVal e As EventArgs)
        ' A Static local keeps its value between calls on this form, so a second click that
        ' arrives while the first run is still working (for example through Application.DoEvents)
        ' returns at once.
        Static busy As Boolean = False

        If busy = True Then Exit Sub
        Try
            busy = True
            Dim emps() As Employee.EMP_DATA = _mainForm.GetEmployeesInGrid()
            Dim empCount As Integer = 0

            ' An empty main grid leaves nothing to choose from, so the handler ends quietly and
            ' clears its flag first.
            If emps Is Nothing Then
                busy = False
                Exit Sub
            Else
                empCount = emps.Length
            End If


            'Retrieve selected employees
            dlgCopyEmployeesFromListToGrid.LaunchEmployeeSelector(sender, e, emps, True)
            Dim selectedEmployees() As Employee.EMP_DATA
            selectedEmployees = dlgCopyEmployeesFromListToGrid.SelectedEmployees
            ' From here on empCount counts the picked employees, not the grid rows, and it feeds
            ' the status messages below.
            empCount = selectedEmployees.Length
            Dim validationResultEmployees() As Employee.EMP_DATA = Nothing
            ' Set to True in this method, so the duplicate-filtering branches are the ones that
            ' run.
            Dim EMPLOYEE_LISTS_DO_NOT_ALLOW_DUPLICATE_EMPLOYEES As Boolean = True

            If EMPLOYEE_LISTS_DO_NOT_ALLOW_DUPLICATE_EMPLOYEES Then

                ' A Nothing result from GetNewEmployees is handled further down as "everything
                ' picked is already displayed".
                validationResultEmployees = GetNewEmployees(selectedEmployees)

                If validationResultEmployees IsNot Nothing Then
                    If CurrEmployeeSet IsNot Nothing Then
                        Dim start As Integer = CurrEmployeeSet.Length
                        ' Grows the array in place. For example, 5 current employees and 3 new
                        ' ones give start = 5 and an upper bound of 7, and Array.Copy then fills
                        ' indexes 5 to 7.
                        ReDim Preserve CurrEmployeeSet(start + validationResultEmployees.Length - 1)
                        Array.Copy(validationResultEmployees, 0, CurrEmployeeSet, start, validationResultEmployees.Length)
                    Else
                        CurrEmployeeSet = validationResultEmployees
                    End If
                End If
            Else
                CurrEmployeeSet = selectedEmployees
            End If

            ' The merged set is saved under the active list node. Without an active node, only the
            ' grid is refreshed.
            If CurrActiveEmployeeListNode IsNot Nothing Then
                Dim colID As String = GetCollectionIDFromListNode(CurrActiveEmployeeListNode)
                Dim listID As String = GetListIDForNode(CurrActiveEmployeeListNode)

                AddEmployeesToList(colID, listID, CurrEmployeeSet)
            End If

            If selectedEmployees IsNot Nothing Then
                If EMPLOYEE_LISTS_DO_NOT_ALLOW_DUPLICATE_EMPLOYEES = False Then
                    Array.Sort(CurrEmployeeSet, New Employee.EmployeeSorterByName)
                Else
                    ' Sorts by name only when something was appended, so an unchanged set keeps
                    ' its order.
                    If validationResultEmployees IsNot Nothing Then Array.Sort(CurrEmployeeSet, New Employee.EmployeeSorterByName)
                End If
            End If

            If selectedEmployees IsNot Nothing Then
                ' Nothing new was added, so the progress display is closed and the count is
                ' reported without touching the grid.
                If EMPLOYEE_LISTS_DO_NOT_ALLOW_DUPLICATE_EMPLOYEES = True AndAlso validationResultEmployees Is Nothing Then
                    Try
                        TELTANORGlobal.CloseProgress()
                    Catch ex As Exception

                    End Try
                    If empCount = 0 Then
                        DisplayStatus("")
                    Else
                        DisplayStatus("Load complete. " + empCount.ToString + " record(s) found are already displayed.")
                    End If

                    busy = False
                    Exit Sub
                Else
                    Try
                        'remove all rows
                        grdResults.Rows.Clear()
                    Catch ex As Exception

                    End Try
                    ShowSearchResults(CurrEmployeeSet, False)

                    If EMPLOYEE_LISTS_DO_NOT_ALLOW_DUPLICATE_EMPLOYEES = True Then
                        ' With 5 picked and 3 new, 5 - 3 = 2 > 0, so the message says "3 new
                        ' record(s)". If all 5 were new the difference is 0 and it says "5
                        ' record(s) found".
                        If empCount - validationResultEmployees.Length > 0 Then
                            DisplayStatus("Load complete. " + validationResultEmployees.Length.ToString + " new record(s) found.")
                        Else
                            DisplayStatus("Load complete. " + validationResultEmployees.Length.ToString + " record(s) found.")
                        End If

                    Else
                        DisplayStatus("Load complete. " + empCount.ToString + " record(s) found.")
                    End If

                    ' Lets the form process pending messages after the rows are rebuilt, before
                    ' the sort call on the grid.
                    Application.DoEvents()
                    Try
                        grdResults.SortByColumn(0, SortOrder.None)
                    Catch ex As Exception

                    End Try
                End If
            Else
                Try
                    'remove all rows
                    grdResults.Rows.Clear()
                Catch ex As Exception

                End Try
                Try
                    TELTANORGlobal.CloseProgress()
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            busy = False
        End Try

        DisplayStatus("")
        _mainForm.DisplayStatus("")
        busy = False
    End Sub



    ''' <summary>
    ''' Copies every employee of the list node stored in the clicked menu item's Tag into the list
    ''' that is being edited (CurrActiveEmployeeListNode).
    ''' </summary>
    Private Sub ImportAllEmployeesFromList(ByVal sender As Object, ByVal e As EventArgs)
        Static busy As Boolean = False

        If busy = True Then Exit Sub
        Try
            ' This check runs before busy is set, so leaving here does not keep the handler
            ' locked.
            If CurrActiveEmployeeListNode Is Nothing Then
                DisplayStatus("Please select a list to add to")
                Exit Sub
            End If
            busy = True

            Dim m As ToolStripMenuItem
            m = TryCast(sender, ToolStripMenuItem)
            If m Is Nothing Then Exit Sub

            Dim EmpListnode As TreeNode
            ' DirectCast accepts a Nothing Tag, which the next line handles, but raises if the Tag
            ' holds anything other than a TreeNode.
            EmpListnode = DirectCast(m.Tag, TreeNode)
            If EmpListnode Is Nothing Then Exit Sub

            Dim colID As String = GetCollectionIDFromListNode(EmpListnode)
            Dim listID As String = GetListIDForNode(EmpListnode)
            Dim e1 As Employee.EMPLOYEE_LIST = GetEmployeeListStructureForListNode(EmpListnode)
            'Load employees of this list into current employee set


            Dim empsInList() As Employee.EMP_DATA = Nothing

            ' The source list is loaded lazily. If it is kept in a file and not yet retrieved, it
            ' is fetched through the service with UserDiNo and its ListFileName, enriched with
            ' additional fields when that configuration is on, and cached on its node. Otherwise
            ' it is read from the in-memory tables.
            If IsEmpListOnFile(e1) = True AndAlso WasEmployeesListRetrievedForList(e1) = False Then
                empsInList = Employee.GetEmployeesInList(_MySocketProxy, TELTANORClass.UserDiNo, e1.ListFileName)

                If EmployeeSearchManager.IsAdditionalFieldsConfigurationEnabled Then
                    empsInList = Employee.UpdateAdditionalPropertiesOfEmployeeArray(empsInList)
                End If

                AddEmployeesToList(EmpListnode, empsInList)
            Else
                empsInList = GetEmployeesInList(colID, listID)
            End If


            Dim empCount As Integer = 0

            If empsInList IsNot Nothing Then
                empCount = empsInList.Length
            Else
                ' An empty source list ends the handler without changing the grid or the current
                ' set.
                busy = False
                Exit Sub
            End If

            Dim validationResultEmployees() As Employee.EMP_DATA = Nothing
            Dim EMPLOYEE_LISTS_DO_NOT_ALLOW_DUPLICATE_EMPLOYEES As Boolean = True

            If EMPLOYEE_LISTS_DO_NOT_ALLOW_DUPLICATE_EMPLOYEES Then

                validationResultEmployees = GetNewEmployees(empsInList)

                If validationResultEmployees IsNot Nothing Then
                    If CurrEmployeeSet IsNot Nothing Then
                        Dim start As Integer = CurrEmployeeSet.Length
                        ReDim Preserve CurrEmployeeSet(start + validationResultEmployees.Length - 1)
                        Array.Copy(validationResultEmployees, 0, CurrEmployeeSet, start, validationResultEmployees.Length)
                    Else
                        CurrEmployeeSet = validationResultEmployees
                    End If
                End If
            Else
                CurrEmployeeSet = empsInList
            End If


            ' colID and listID are reused for the target list, because the source IDs are no
            ' longer needed.
            colID = GetCollectionIDFromListNode(CurrActiveEmployeeListNode)
            listID = GetListIDForNode(CurrActiveEmployeeListNode)

            AddEmployeesToList(colID, listID, CurrEmployeeSet)


            If empsInList IsNot Nothing Then
                If EMPLOYEE_LISTS_DO_NOT_ALLOW_DUPLICATE_EMPLOYEES = False Then
                    Array.Sort(CurrEmployeeSet, New Employee.EmployeeSorterByName)
                Else
                    If validationResultEmployees IsNot Nothing Then Array.Sort(CurrEmployeeSet, New Employee.EmployeeSorterByName)
                End If
            End If

            If empsInList IsNot Nothing Then
                If EMPLOYEE_LISTS_DO_NOT_ALLOW_DUPLICATE_EMPLOYEES = True AndAlso validationResultEmployees Is Nothing Then
                    Try
                        TELTANORGlobal.CloseProgress()
                    Catch ex As Exception

                    End Try
                    If empCount = 0 Then
                        DisplayStatus("")
                    Else
                        DisplayStatus("Load complete. " + empCount.ToString + " record(s) found are already displayed.")
                    End If

                    busy = False
                    Exit Sub
                Else
                    Try
                        'remove all rows
                        grdResults.Rows.Clear()
                    Catch ex As Exception

                    End Try
                    ShowSearchResults(CurrEmployeeSet, False)

                    If EMPLOYEE_LISTS_DO_NOT_ALLOW_DUPLICATE_EMPLOYEES = True Then
                        If empCount - validationResultEmployees.Length > 0 Then
                            DisplayStatus("Load complete. " + validationResultEmployees.Length.ToString + " new record(s) found.")
                        Else
                            DisplayStatus("Load complete. " + validationResultEmployees.Length.ToString + " record(s) found.")
                        End If

                    Else
                        DisplayStatus("Load complete. " + empCount.ToString + " record(s) found.")
                    End If

                    Application.DoEvents()
                    Try
                        grdResults.SortByColumn(0, SortOrder.None)
                    Catch ex As Exception

                    End Try
                End If
            Else
                Try
                    'remove all rows
                    grdResults.Rows.Clear()
                Catch ex As Exception

                End Try
                Try
                    TELTANORGlobal.CloseProgress()
                Catch ex As Exception

                End Try
            End If


        Catch ex As Exception
            busy = False
        End Try
        _mainForm.DisplayStatus("")
        busy = False
    End Sub

    ''' <summary>
    ''' Removes from the list being edited every grid row whose employee also appears in the list
    ''' stored in the menu item's Tag.
    ''' </summary>
    Private Sub RemoveAllEmployeesInListFromCurrentList(ByVal sender As Object, ByVal e As EventArgs)
        Static busy As Boolean = False
        If busy = True Then Exit Sub
        Try
            ' The Finally block resets busy on every way out, including the early Exit Sub lines
            ' below.
            busy = True
            If CurrActiveEmployeeListNode Is Nothing Then
                busy = False
                Exit Sub
            End If
            Dim m As ToolStripMenuItem
            m = TryCast(sender, ToolStripMenuItem)
            If m Is Nothing Then Exit Sub

            Dim empListnode As TreeNode
            empListnode = DirectCast(m.Tag, TreeNode)
            If empListnode Is Nothing Then Exit Sub

            'Load employees of this list into current employee set
            Dim colID As String = GetCollectionIDFromListNode(empListnode)
            Dim listID As String = GetListIDForNode(empListnode)

            Dim e1 As Employee.EMPLOYEE_LIST = GetEmployeeListStructureForListNode(empListnode)


            Dim empsInList() As Employee.EMP_DATA = Nothing
            ' Loads the referenced list the same way as the import handler, lazily from file
            ' through the service or from the in-memory tables.
            If IsEmpListOnFile(e1) = True AndAlso WasEmployeesListRetrievedForList(e1) = False Then
                empsInList = Employee.GetEmployeesInList(_MySocketProxy, TELTANORClass.UserDiNo, e1.ListFileName)

                If EmployeeSearchManager.IsAdditionalFieldsConfigurationEnabled Then
                    empsInList = Employee.UpdateAdditionalPropertiesOfEmployeeArray(empsInList)
                End If

                AddEmployeesToList(empListnode, empsInList)
            Else
                empsInList = GetEmployeesInList(colID, listID)
            End If

            If empsInList Is Nothing Then
                DisplayStatus("There are no employees in the selected list")
                Application.DoEvents()
                busy = False
                Exit Sub
            End If


            DisplayStatus("Removing employees found in the selected list. Please wait...")
            Application.DoEvents()

            Dim selGridRowsToRemove() As DataGridViewRow = Nothing
            Dim selEmpsToRemove() As Employee.EMP_DATA = Nothing


            Dim selectedCount As Integer = 0

            With grdResults
                ' Commits any pending cell edit before the rows are read and removed.
                .EndEdit()
                If .Rows.Count <= 0 Then
                    DisplayStatus("The current employee list is empty.")
                    busy = False
                    Exit Sub
                End If

                ' Matching rows are gathered first and removed afterwards, because removing rows
                ' from .Rows while For Each walks it would break the enumeration.
                For Each row As DataGridViewRow In .Rows
                    Dim empStruct As Employee.EMP_DATA = CType(row.Tag, Employee.EMP_DATA)
                    ' The test runs against the referenced list's rows in dtEmployees, matched on
                    ' its collection ID, list ID and the row's DI0SSNKey.
                    If DoesEmployeeExistInList(colID, listID, empStruct.DI0SSNKey) = True Then
                        'has to be removed
                        ReDim Preserve selGridRowsToRemove(selectedCount)
                        ' Both arrays grow by one for each match, so a grid row and its employee
                        ' structure always share the same index.
                        ReDim Preserve selEmpsToRemove(selectedCount)
                        selGridRowsToRemove(selectedCount) = row
                        selEmpsToRemove(selectedCount) = empStruct
                        selectedCount += 1
                    End If
                Next

                If selectedCount <= 0 Then
                    busy = False
                    DisplayStatus("No employees in the current list were found on the referenced list")
                    Exit Sub
                End If

                For Each item As DataGridViewRow In selGridRowsToRemove
                    .Rows.Remove(item)
                Next
                .EndEdit()
            End With


            Dim collID As String
            Dim lstID As String

            collID = GetCollectionIDFromListNode(CurrActiveEmployeeListNode)
            lstID = GetListIDForNode(CurrActiveEmployeeListNode)


            ' The removed employees are taken off the active list's stored data. CurrEmployeeSet
            ' is then rebuilt from the rows left in the grid, so the set, the grid and the list
            ' agree.
            RemoveEmployeesFromList(collID, lstID, selEmpsToRemove)
            CurrEmployeeSet = GetEmployeesInGrid()

            DisplayStatus("Removed " + selectedCount.ToString + " employee(s) from the current list")
            Application.DoEvents()
        Catch ex As Exception

        Finally
            _mainForm.DisplayStatus("")
            busy = False
        End Try
    End Sub


    'export to employee list
    Private Sub ExportToSearchGrid(ByVal sender As Object, ByVal e As EventArgs)
        ' Sends the employees whose column-0 checkbox is ticked to the main form's search grid
        ' after fetching their full records.
        Try
            'first build a list of empid's selected
            Dim editList() As String = Nothing

            Dim empCount As Integer = 0
            If grdResults.Rows.Count > 0 Then
                grdResults.EndEdit()
                For Each row As DataGridViewRow In grdResults.Rows
                    ' Column 0 holds the selection checkbox. Only ticked rows that convert to an
                    ' Employee contribute their DI0SSNKey.
                    If CBool(grdResults.GetCellValue(0, row.Index)) = True Then
                        Dim empObj As Employee = Employee.FromStructure(DirectCast(row.Tag, Employee.EMP_DATA))

                        If empObj IsNot Nothing Then
                            ReDim Preserve editList(empCount)

                            editList(empCount) = empObj.DI0SSNKey
                            empCount += 1
                        End If
                    End If
                Next row
            End If

            If empCount <= 0 Then
                DisplayStatus("Please select one/more employee(s)")
                Exit Sub
            End If


            Dim additionalFieldIDs As String() = EmployeeSearchManager.EmployeeSearchFieldsInfo.GlobalEmployeeSearchFieldsInfo.EnabledAdditionalFieldIDs

            ' Resolves the collected keys through the service for the full form of UserYear,
            ' asking for the enabled additional field IDs. The "1 " and True arguments are passed
            ' as they stand.
            Dim result() As Employee.EMP_DATA = Employee.getEmployeeArrayEx(_MySocketProxy, getFullYear(TELTANORClass.UserYear), editList, additionalFieldIDs, "1 ", True)
            If result Is Nothing Then
                DisplayStatus("There was a problem is resolving selected employee(s)")
                Exit Sub
            End If

            ' The checkbox state goes to the main form's DisplayImportedEmployees along with the
            ' fetched records.
            Dim addInGrid As Boolean = chkAddToGrid.Checked
            _mainForm.DisplayImportedEmployees(sender, e, result, addInGrid)

        Catch ex As Exception
            ' Exit Sub inside Catch still runs the Finally block, so progress is closed, but the
            ' success message below is skipped.
            DisplayStatus("There was a problem exporting selected employee(s)")
            Exit Sub
        Finally
            Try
                TELTANORGlobal.CloseProgress()
            Catch ex As Exception

            End Try

        End Try

        ' Reached only when no earlier Exit Sub ran, which means the records were resolved and
        ' handed to the main form.
        DisplayStatus("Exported selected employee(s) to the employee search grid")
    End Sub

    ''' <summary>
    ''' Same as ExportToSearchGrid, but for the grid's current row only, with no checkbox needed.
    ''' </summary>
    Private Sub ExportCurrentToSearchGrid(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim currRow As Integer = grdResults.GetCurrentRow
            If currRow < 0 Then
                DisplayStatus("Please select one/more employee(s)")
                Exit Sub
            End If

            Dim newCount As Integer = 1
            ' Declares an array with upper bound 0, which holds exactly the one key of the current
            ' row.
            Dim editList(newCount - 1) As String
            Dim empStruct As Employee.EMP_DATA
            empStruct = DirectCast(grdResults.Rows(currRow).Tag, Employee.EMP_DATA)

            editList(newCount - 1) = empStruct.DI0SSNKey

            Dim additionalFieldIDs As String() = EmployeeSearchManager.EmployeeSearchFieldsInfo.GlobalEmployeeSearchFieldsInfo.EnabledAdditionalFieldIDs

            Dim result() As Employee.EMP_DATA = Employee.getEmployeeArrayEx(_MySocketProxy, getFullYear(TELTANORClass.UserYear), editList, additionalFieldIDs, "1 ", True)
            If result Is Nothing Then
                DisplayStatus("There was a problem is resolving selected employee")
                Exit Sub
            End If

            Dim addInGrid As Boolean = chkAddToGrid.Checked
            _mainForm.DisplayImportedEmployees(sender, e, result, addInGrid)

            Dim empName As String
            ' The full-name column holds the employee name and is read only for the status text.
            empName = CStr(grdResults.GetCellValue(GRDCOL.grdcolFullName, currRow))
            DisplayStatus("Exported " + empName + " to the employee search grid")
        Catch ex As Exception

        Finally
            Try
                TELTANORGlobal.CloseProgress()
            Catch ex As Exception

            End Try

        End Try

    End Sub

#End Region

#Region "Fixing of Duplicates"
    ''' <summary>
    ''' True when some dtNodes row has exactly this name. Doubling apostrophes keeps a name like
    ''' O'Neil valid as the quoted literal 'O''Neil' in the filter. Any failure yields False.
    ''' </summary>
    Private Function DoesCollectionNameExist(ByVal colName As String) As Boolean
        Dim exists As Boolean = False
        Try
            Dim qry As String
            qry = "name = " + "'" + Replace(colName, "'", "''") + "'"
            Dim rows() As DataRow
            rows = dtNodes.Select(qry)
            exists = (rows IsNot Nothing AndAlso rows.Length > 0)
        Catch ex As Exception

        End Try
        Return exists
    End Function
    ''' <summary>
    ''' Same check against dtLists. It compares names across every list in the table, not only the
    ''' lists of one collection.
    ''' </summary>
    Private Function DoesListNameExist(ByVal listName As String) As Boolean
        Dim exists As Boolean = False
        Try
            Dim qry As String
            qry = "name = " + "'" + Replace(listName, "'", "''") + "'"
            Dim rows() As DataRow
            rows = dtLists.Select(qry)
            exists = (rows IsNot Nothing AndAlso rows.Length > 0)
        Catch ex As Exception

        End Try
        Return exists
    End Function
    ''' <summary>
    ''' True when dtEmployees holds a row matching the collection ID, list ID and employee ID all
    ''' together.
    ''' </summary>
    Private Function DoesEmployeeExistInList(ByVal colID As String, ByVal listID As String, ByVal empID As String) As Boolean
        Dim exists As Boolean = False
        Try
            Dim qry As String
            qry = "nodeid = " + "'" + colID + "'" + " AND " + "listid = " + "'" + listID + "'" + " AND empid = " + "'" + empID + "'"
            Dim rows() As DataRow
            rows = dtEmployees.Select(qry)
            exists = (rows IsNot Nothing AndAlso rows.Length > 0)
        Catch ex As Exception

        End Try
        Return exists
    End Function
    ''' <summary>
    ''' Deletes every dtLists row for the pair and returns True only when at least one was found.
    ''' Select returns a separate array, so removing rows from dtLists.Rows inside the loop does not
    ''' disturb it.
    ''' </summary>
    Private Function RemoveListFromCollection(ByVal collectionID As String, ByVal listID As String) As Boolean
        Dim success As Boolean = False
        Try
            Dim qry As String
            qry = "nodeid = " + "'" + collectionID + "'" + " AND " + "listid = " + "'" + listID + "'"
            Dim rows() As DataRow
            rows = dtLists.Select(qry)
            If rows.Length > 0 Then
                For Each row As DataRow In rows
                    dtLists.Rows.Remove(row)
                Next
                success = True
            End If


        Catch ex As Exception

        End Try

        Return success
    End Function


    ''' <summary>
    ''' Appends "_2" until DoesListNameExist finds no match. If "Staff" and "Staff_2" are both
    ''' taken, the result is "Staff_2_2".
    ''' </summary>
    Private Function GetNewListUniqueName(ByVal proposedName As String) As String
        Dim uniqueName As String = proposedName
        Try
            'check if this name exists

            Do While DoesListNameExist(proposedName) = True
                proposedName = proposedName + "_2"
            Loop
            uniqueName = proposedName

        Catch ex As Exception

        End Try

        Return uniqueName
    End Function
    ''' <summary>
    ''' Same suffixing rule as GetNewListUniqueName, checked against collection names in dtNodes.
    ''' </summary>
    Private Function GetNewCollectionUniqueName(ByVal proposedName As String) As String
        Dim uniqueName As String = proposedName
        Try
            'check if this name exists

            Do While DoesCollectionNameExist(proposedName) = True
                proposedName = proposedName + "_2"
            Loop
            uniqueName = proposedName

        Catch ex As Exception

        End Try

        Return uniqueName
    End Function

    ''' <summary>
    ''' Asks for a collection name with dlgEmpListNameInput and adds a dtNodes row keyed by a new
    ''' GUID. It returns the new ID, Nothing when the dialog is cancelled, or an empty string when
    ''' something fails.
    ''' </summary>
    Private Function AddANewCollection(sender As Object, e As EventArgs, refresh As Boolean) As String
        Dim successNodeID As String = String.Empty
        Try


            Dim response As dlgEmpListNameInput.EmplListNameInputResponse

            Dim request As New dlgEmpListNameInput.EmpListNameInputRequest(True, DEFAULT_COLLECTION_NAME, False, String.Empty)
            With dlgEmpListNameInput
                .CurrInputRequest = request
                .ShowDialog(Me)

                If .DialogResult <> System.Windows.Forms.DialogResult.OK Then
                    Return Nothing
                End If
                response = .CurrInputResponse
            End With
            ' A blank name falls back to DEFAULT_COLLECTION_NAME before it is made unique.
            If String.IsNullOrEmpty(response.CollectionName) Then response.CollectionName = Me.DEFAULT_COLLECTION_NAME

            Dim id As String = System.Guid.NewGuid.ToString

            response.CollectionName = GetNewCollectionUniqueName(response.CollectionName)
            ' The row holds the ID, the unique name, an EmployeeListCollection built from both,
            ' and False.
            dtNodes.Rows.Add(id, response.CollectionName, New EmployeeListCollection(id, response.CollectionName), False)
            ' With refresh set, the grid and current set are cleared and the tree is rebuilt so
            ' the new collection shows.
            If refresh = True Then
                ClearGridAndEmployeeSet(sender, e)
                RefreshTree()
            End If
            successNodeID = id

        Catch ex As Exception

        End Try
        Return successNodeID
    End Function


#End Region


#Region "Tree Ops"


    ''' <summary>
    ''' Replaces the tree's font with one of the size GetActualFontSize gives for weight, in bold or
    ''' regular.
    ''' </summary>
    Private Sub LoadEmpListTreeFont(ByVal bold As Boolean, ByVal weight As Integer)
        Try

            Dim fSize As Single

            fSize = GetActualFontSize(weight)

            With treeEmp
                Dim oldFont As Font = .Font
                ' The Using block disposes only the intermediate font. New Font(fr, style) creates
                ' a separate font that the tree keeps.
                Using fr As New Font(.Font.FontFamily, fSize)
                    If bold = True Then
                        .Font = New Font(fr, FontStyle.Bold)
                    Else
                        .Font = New Font(fr, FontStyle.Regular)
                    End If
                End Using
                ' The old font is disposed only when it is neither the default control font nor
                ' the parent's font, since those are shared with other controls.
                If oldFont IsNot Control.DefaultFont AndAlso (.Parent Is Nothing OrElse oldFont IsNot .Parent.Font) Then
                    oldFont.Dispose()
                End If
            End With
        Catch ex As Exception

        End Try


    End Sub

#End Region

#Region "List Ops"

    ''' <summary>
    ''' Looks up the first "dtlists" row for the collection and list IDs, follows the "rlnemployees"
    ''' relation to its employee rows, and returns their "empdata" structures. A missing list, or a
    ''' list with no employees, gives Nothing rather than a zero-length array.
    ''' </summary>
    Private Function GetEmployeesInList(colID As String, listID As String) As Employee.EMP_DATA()

        Dim empInfo() As Employee.EMP_DATA = Nothing
        Try
            Dim tbl As DataTable
            tbl = DS.Tables("dtlists")
            Dim qry As String
            qry = "nodeid = '" & colID & "' AND listid = '" & listID & "'"
            Dim drs() As DataRow
            drs = tbl.Select(qry)
            If drs Is Nothing OrElse drs.Length <= 0 Then
                Return empInfo
            End If
            Dim employeeRows() As DataRow
            employeeRows = drs(0).GetChildRows("rlnemployees")

            If employeeRows Is Nothing OrElse employeeRows.Length <= 0 Then
                Return empInfo
            End If

            ' Sized to the number of child rows, so cnt fills each slot exactly once.
            ReDim empInfo(employeeRows.Length - 1)
            Dim cnt As Integer = 0

            For Each row As DataRow In employeeRows
                empInfo(cnt) = CType(row.Item("empdata"), Employee.EMP_DATA)
                cnt += 1
            Next


        Catch ex As Exception

        End Try


        Return empInfo
    End Function

#End Region

End Class
