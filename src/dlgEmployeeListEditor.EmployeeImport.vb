' Fills the editor's import and remove drop-down menus, and merges employees from three sources
' into the editor's current employee set: a search, a file or clipboard import, and the main
' form's results grid. The drop-down builders run when a toolbar button opens. They rebuild one
' menu item per employee list node and keep that node in the item's Tag. Each import method
' follows the same order: fetch records, keep those GetNewEmployees returns, append them to
' CurrEmployeeSet, pass the whole set to the active list node, sort by name, then redraw
' grdResults and report counts. Each import method guards itself with its own Static busy flag,
' which it clears before returning.
Imports TELTANORSystem.TELTANORNetBase

Partial Public Class dlgEmployeeListEditor
    Inherits System.Windows.Forms.Form

#Region "Import Employees"

#Region "Drop-down Item Update Methods"

    ''' <summary>
    ''' Rebuilds the import-from-list submenu each time it opens so it matches the current list
    ''' nodes. Each item keeps its node in Tag for ImportAllEmployeesFromList to read. The active
    ''' list's own item is disabled so a list cannot be picked as a source for itself. When
    ''' GetAllEmployeeListNodes returns Nothing the submenu is left empty. Exceptions are swallowed
    ''' so opening the menu shows no error.
    ''' </summary>
    Private Sub UpdateImportEmployeesFromListListDropdown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim allNodes() As TreeNode = Me.GetAllEmployeeListNodes()
            ' Only the import toolbar button triggers the rebuild; any other sender leaves the
            ' submenu as it was.
            If (sender Is Me.tsbImportEmployees) Then
                With Me.tsmiImportFromList.DropDownItems
                    .Clear()
                    If (allNodes Is Nothing) Then Return
                    For Each item As TreeNode In allNodes
                        With .Add(item.Text, Nothing, New EventHandler(AddressOf ImportAllEmployeesFromList))
                            .Tag = item
                            If (item Is Me.CurrActiveEmployeeListNode) Then
                                .Enabled = False
                            End If
                        End With
                    Next
                End With
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the import submenu, but each item runs
    ''' RemoveAllEmployeesInListFromCurrentList with its node in Tag, and the active list's item is
    ''' disabled.
    ''' </summary>
    Private Sub UpdateRemoveEmployeesFromListListDropdown(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Dim allNodes() As TreeNode = Me.GetAllEmployeeListNodes()
            If (sender Is Me.tsbRemoveEmployee) Then
                With Me.tsmRemoveInList.DropDownItems
                    .Clear()
                    If (allNodes Is Nothing) Then Return
                    For Each item As TreeNode In allNodes
                        With .Add(item.Text, Nothing, New EventHandler(AddressOf RemoveAllEmployeesInListFromCurrentList))
                            .Tag = item
                            If (item Is Me.CurrActiveEmployeeListNode) Then
                                .Enabled = False
                            End If
                        End With
                    Next
                End With
            ElseIf sender Is Me.tsmRemoveEmployee Then
            End If
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Refreshes the grid-based import items from the row count of the main form's results grid. It
    ''' then chains to the list submenu builder with the same sender, so one opening event updates
    ''' both parts of the menu.
    ''' </summary>
    Private Sub UpdateImportEmployeesFromGridDropdown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim numRows As Integer = _mainForm.grdResults.Rows.Count
            Dim nrStr As String = String.Empty
            If (numRows > 0) Then
                nrStr = " (" + numRows.ToString + ")"
            End If
            ' The caption is rebuilt from the base text kept in the item's Tag, never from its
            ' current Text, so counts do not pile up across openings. With 12 grid rows it reads
            ' the base text plus " (12)"; with none it is just the base text and both grid items
            ' are disabled.
            Dim sImports As String = Me.tsmiImportAllFromSearchGrid.Tag.ToString + nrStr
            If (sender Is Me.tsbImportEmployees) Then
                Me.tsmiImportAllFromSearchGrid.Text = sImports
                Me.tsmiImportAllFromSearchGrid.Enabled = (numRows > 0)
                Me.tsmiImportSelectedFromSearchGrid.Enabled = (numRows > 0)
            End If
            Me.UpdateImportEmployeesFromListListDropdown(sender, e)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enables the remove-in-grid item only when the main form's grid has rows, then rebuilds the
    ''' remove-from-list submenu with the same sender.
    ''' </summary>
    Private Sub UpdateRemoveEmployeesFromGridDropdown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim numRows As Integer = _mainForm.grdResults.Rows.Count
            If sender Is Me.tsbRemoveEmployee Then
                Me.tsmRemoveInGrid.Enabled = (numRows > 0)
            End If
            Me.UpdateRemoveEmployeesFromListListDropdown(sender, e)
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Import Employees From Search"
    ''' <summary>
    ''' Loads the employees returned by Employee.GetEmployeesByID and merges those not already
    ''' present into CurrEmployeeSet. The Static bBusy flag keeps its value between calls on the
    ''' same form. It turns away a second run started while this one is still going, such as a click
    ''' processed during Application.DoEvents below. It is reset before each return.
    ''' </summary>
    Private Sub ImportEmployeesFromSearch(ByVal sender As Object, ByVal e As System.EventArgs)
        Static bBusy As Boolean = False
        If (bBusy) Then Return
        Try
            bBusy = True
            ' Nothing from the lookup means there is nothing to import; the method returns quietly
            ' without touching the grid or the status text.
            Dim empDatas() As Employee = Employee.GetEmployeesByID(Me, e)
            Dim searchCount As Integer = 0
            If (empDatas IsNot Nothing) Then
                searchCount = empDatas.Length
            Else
                bBusy = False
                Return
            End If

            ' The lookup returns Employee objects, but the set and list helpers work on EMP_DATA
            ' structures, so each one is converted in the same order.
            Dim eds(empDatas.Length - 1) As Employee.EMP_DATA
            For i As Integer = 0 To eds.Length - 1
                eds(i) = Employee.ToStructure(empDatas(i))
            Next

            Dim newEmployees() As Employee.EMP_DATA = Nothing
            Dim bSearchCheck As Boolean = True
            If (bSearchCheck) Then
                ' The result is treated as the records not yet in the set; Nothing is handled
                ' below as "all already displayed".
                newEmployees = Me.GetNewEmployees(eds)
                If (newEmployees IsNot Nothing) Then
                    If (Me.CurrEmployeeSet IsNot Nothing) Then
                        Dim oldLen As Integer = Me.CurrEmployeeSet.Length
                        ' Grows the array in place and copies the new records after the old ones.
                        ' For example, 5 existing and 3 new records give indices 0 to 7, with the
                        ' new ones written from index 5.
                        ReDim Preserve Me.CurrEmployeeSet(oldLen + newEmployees.Length - 1)
                        Array.Copy(newEmployees, 0, Me.CurrEmployeeSet, oldLen, newEmployees.Length)
                    Else
                        Me.CurrEmployeeSet = newEmployees
                    End If
                End If
            Else
                Me.CurrEmployeeSet = eds
            End If

            ' The whole merged set, not just the new records, is passed to AddEmployeesToList for
            ' the active list. With no active list node, the set is only shown in the grid.
            If (Me.CurrActiveEmployeeListNode IsNot Nothing) Then
                Dim sCollID As String = Me.GetCollectionIDFromListNode(Me.CurrActiveEmployeeListNode)
                Dim sListID As String = Me.GetListIDForNode(Me.CurrActiveEmployeeListNode)
                Me.AddEmployeesToList(sCollID, sListID, Me.CurrEmployeeSet)
            End If

            If (eds IsNot Nothing) Then
                If Not bSearchCheck Then
                    Array.Sort(Me.CurrEmployeeSet, New Employee.EmployeeSorterByName)
                Else
                    ' Sorting by name happens only when something was appended, so an unchanged
                    ' set keeps its order.
                    If (newEmployees IsNot Nothing) Then
                        Array.Sort(Me.CurrEmployeeSet, New Employee.EmployeeSorterByName)
                    End If
                End If
            End If

            If (eds IsNot Nothing) Then
                ' With nothing new, the grid is left as it is and the method returns here, which
                ' also skips the final main-form status clear.
                If bSearchCheck AndAlso (newEmployees Is Nothing) Then
                    Try
                        TELTANORGlobal.CloseProgress()
                    Catch ex As Exception
                    End Try
                    If (searchCount = 0) Then
                        Me.DisplayStatus(String.Empty)
                    Else
                        Me.DisplayStatus("Load complete. " + searchCount.ToString + " record(s) found are already displayed.")
                    End If
                    bBusy = False
                    Return
                End If
                Try
                    ' The grid is emptied and refilled from the full set rather than appended to,
                    ' so its rows follow the sorted CurrEmployeeSet.
                    Me.grdResults.Rows.Clear()
                Catch ex As Exception
                End Try
                Me.ShowSearchResults(Me.CurrEmployeeSet, False)
                If bSearchCheck Then
                    ' The wording shows whether some found records were already present. For
                    ' example, 10 found with 4 new reads "4 new record(s) found.", while 4 found
                    ' with 4 new reads "4 record(s) found.".
                    If searchCount - newEmployees.Length > 0 Then
                        Me.DisplayStatus("Load complete. " + newEmployees.Length.ToString + " new record(s) found.")
                    Else
                        Me.DisplayStatus("Load complete. " + newEmployees.Length.ToString + " record(s) found.")
                    End If
                Else
                    Me.DisplayStatus("Load complete. " + searchCount.ToString + " record(s) found.")
                End If
                ' Lets the grid paint before sorting; messages processed here can re-enter the
                ' import handlers, which the busy flag turns away.
                Application.DoEvents()
                Try
                    ' Failures while clearing, sorting or closing the progress display are each
                    ' swallowed on their own so they do not stop the remaining steps.
                    Me.grdResults.SortByColumn(GRDCOL.grdcolFullName, SortOrder.None)
                Catch ex As Exception
                End Try
            Else
                Try
                    Me.grdResults.Rows.Clear()
                Catch ex As Exception

                End Try
                Try
                    TELTANORGlobal.CloseProgress()
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            ' An unexpected failure closes any progress display, shows the message in a box titled
            ' with the dialog caption, and falls through to the shared cleanup below.
            Try
                TELTANORGlobal.CloseProgress()
            Catch
            End Try
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            bBusy = False
        End Try
        _mainForm.DisplayStatus(String.Empty)
        bBusy = False
    End Sub
#End Region

#Region "Import Employees From Grid Import"

    ''' <summary>
    ''' Imports employees from a file or the clipboard and merges the new ones the same way as the
    ''' search import. Through dlgImportErrors it then reports how many rows were duplicates,
    ''' InvalidDiSSN rows or inaccessible employees.
    ''' </summary>
    Private Sub ImportEmployeesFromGridImport(ByVal sender As Object, ByVal e As System.EventArgs)
        Static bBusy As Boolean = False
        If (bBusy) Then Return
        ' Holds one row per duplicate (district, SSN field and display name) for the report. Its
        ' columns are added only while the Static bSearchCheck flag is True.
        Dim dupedt As New DataTable
        Dim invalidDiSSNdt As DataTable = Nothing
        Dim inaccessibleEmployeesdt As DataTable = Nothing
        Static bSearchCheck As Boolean = True
        If (bSearchCheck) Then
            With dupedt
                .Columns.Add("Dist", GetType(String))
                .Columns.Add("ID", GetType(String))
                .Columns.Add("Name", GetType(String))
            End With
        End If
        Try
            bBusy = True
            ' The two rejection tables start as Nothing and are checked afterwards, since the
            ' import may return them holding the rows it turned away.
            Dim empDatas() As Employee.EMP_DATA = ImportEmployeesFromFileOrClipboard(Me, e, invalidDiSSNdt, inaccessibleEmployeesdt)
            Dim sttus = New dlgEmployeeListEditor.GridImportStatus
            Dim searchCount As Integer = 0
            If (empDatas IsNot Nothing) Then
                searchCount = empDatas.Length
            Else
                ' Even when nothing imports, the rejected rows are still reported. For example, 2
                ' InvalidDiSSN rows and 1 inaccessible row give TotalRequested 3 and TotalImported
                ' 0. Copies are handed over so the dialog gets its own tables.
                Try
                    With sttus
                        If (invalidDiSSNdt IsNot Nothing) Then
                            .InvalidDiSSNCount = invalidDiSSNdt.Rows.Count
                            .InvalidDiSSNDataTable = invalidDiSSNdt.Copy
                        End If
                        If (inaccessibleEmployeesdt IsNot Nothing) Then
                            .InAccessibleCount = inaccessibleEmployeesdt.Rows.Count
                            .InAccessibleDataTable = inaccessibleEmployeesdt.Copy
                        End If
                        .TotalImported = 0
                        .TotalRequested = .InvalidDiSSNCount + .InAccessibleCount
                    End With
                    dlgImportErrors.DisplayData(Me, sttus)
                Catch ex As Exception
                End Try
                Me.DisplayStatus(String.Empty)
                bBusy = False
                Return
            End If

            Dim newEmployees() As Employee.EMP_DATA = Nothing
            Dim _bSearchCheck As Boolean = True
            If (_bSearchCheck) Then
                Dim dupedEmployees As Employee.EMP_DATA() = Nothing
                ' This overload also hands back the records it held back as duplicates, and each
                ' one is added to dupedt for the report.
                newEmployees = Me.GetNewEmployees(empDatas, dupedEmployees)
                If dupedEmployees IsNot Nothing Then
                    Try
                        For Each duped As Employee.EMP_DATA In dupedEmployees
                            dupedt.Rows.Add(New Object() {duped.District, duped.SSN, Employee.getDisplayedName(duped)})
                        Next
                    Catch ex As Exception
                    End Try
                End If
                If (newEmployees IsNot Nothing) Then
                    If (Me.CurrEmployeeSet IsNot Nothing) Then
                        Dim oldLen As Integer = Me.CurrEmployeeSet.Length
                        ReDim Preserve Me.CurrEmployeeSet(oldLen + newEmployees.Length - 1)
                        Array.Copy(newEmployees, 0, Me.CurrEmployeeSet, oldLen, newEmployees.Length)
                    Else
                        Me.CurrEmployeeSet = newEmployees
                    End If
                End If
            Else
                Me.CurrEmployeeSet = empDatas
            End If

            Try
                With sttus
                    If (dupedt IsNot Nothing) Then
                        .DuplicateCount = dupedt.Rows.Count
                        .DuplicateDataTable = dupedt.Copy
                    End If
                    If (invalidDiSSNdt IsNot Nothing) Then
                        .InvalidDiSSNCount = invalidDiSSNdt.Rows.Count
                        .InvalidDiSSNDataTable = invalidDiSSNdt.Copy
                    End If
                    If (inaccessibleEmployeesdt IsNot Nothing) Then
                        .InAccessibleCount = inaccessibleEmployeesdt.Rows.Count
                        .InAccessibleDataTable = inaccessibleEmployeesdt.Copy
                    End If
                    ' The totals are built from the parts. For example, 2 duplicates, 1
                    ' InvalidDiSSN, 0 inaccessible and 7 new records give TotalRequested 10 and
                    ' TotalImported 7. TotalImported therefore equals the number of new records.
                    Dim iNumNotImported As Integer = .DuplicateCount + .InvalidDiSSNCount + .InAccessibleCount
                    Dim iNewLen As Integer = 0
                    If (newEmployees IsNot Nothing) Then
                        iNewLen = newEmployees.Length
                    End If
                    Dim iTotalRequested As Integer = iNumNotImported + iNewLen
                    .TotalRequested = iTotalRequested
                    .TotalImported = iTotalRequested - iNumNotImported
                End With
                ' The report is shown before the set is passed to the active list and before the
                ' grid is redrawn. Errors while building or showing it are swallowed so the import
                ' continues.
                dlgImportErrors.DisplayData(Me, sttus)
            Catch ex As Exception
            End Try

            If (Me.CurrActiveEmployeeListNode IsNot Nothing) Then
                Dim sCollID As String = Me.GetCollectionIDFromListNode(Me.CurrActiveEmployeeListNode)
                Dim sListID As String = Me.GetListIDForNode(Me.CurrActiveEmployeeListNode)
                Me.AddEmployeesToList(sCollID, sListID, Me.CurrEmployeeSet)
            End If

            If (empDatas IsNot Nothing) Then
                If Not _bSearchCheck Then
                    Array.Sort(Me.CurrEmployeeSet, New Employee.EmployeeSorterByName)
                Else
                    If (newEmployees IsNot Nothing) Then
                        Array.Sort(Me.CurrEmployeeSet, New Employee.EmployeeSorterByName)
                    End If
                End If
            End If

            If (empDatas IsNot Nothing) Then
                ' When every imported record is already present, the grid is not redrawn and the
                ' status gives how many were already displayed.
                If _bSearchCheck AndAlso (newEmployees Is Nothing) Then
                    Try
                        TELTANORGlobal.CloseProgress()
                    Catch ex As Exception
                    End Try
                    If (searchCount = 0) Then
                        Me.DisplayStatus(String.Empty)
                    Else
                        Me.DisplayStatus("Load complete. " + searchCount.ToString + " record(s) found are already displayed.")
                    End If
                    bBusy = False
                    Return
                End If
                Try
                    Me.grdResults.Rows.Clear()
                Catch ex As Exception
                End Try
                Me.ShowSearchResults(Me.CurrEmployeeSet, False)
                If _bSearchCheck Then
                    ' Same wording rule as the search import: "new" appears only when some of the
                    ' imported records were already in the set.
                    If searchCount - newEmployees.Length > 0 Then
                        Me.DisplayStatus("Load complete. " + newEmployees.Length.ToString + " new record(s) found.")
                    Else
                        Me.DisplayStatus("Load complete. " + newEmployees.Length.ToString + " record(s) found.")
                    End If
                Else
                    Me.DisplayStatus("Load complete. " + searchCount.ToString + " record(s) found.")
                End If
                Application.DoEvents()
                Try
                    Me.grdResults.SortByColumn(GRDCOL.grdcolFullName, SortOrder.None)
                Catch ex As Exception
                End Try
            Else
                Try
                    Me.grdResults.Rows.Clear()
                Catch ex As Exception

                End Try
                Try
                    TELTANORGlobal.CloseProgress()
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            ' Unlike the search import, a failure here shows no message box and does not close the
            ' progress display; it only clears the busy flag before the shared cleanup.
            bBusy = False
        End Try
        _mainForm.DisplayStatus(String.Empty)
        bBusy = False
    End Sub

  
#End Region

#Region ""
    ''' <summary>
    ''' Takes each employee now in the main form's results grid and merges those not already in
    ''' CurrEmployeeSet, using the same steps and status messages as the search import.
    ''' </summary>
    Private Sub ImportAllEmployeesFromGrid(ByVal sender As Object, ByVal e As System.EventArgs)
        Static bBusy As Boolean = False
        If (bBusy) Then Return
        Try
            bBusy = True
            Dim empDatas() As Employee.EMP_DATA = Nothing
            ' Nothing from the main form means there is nothing to take; the method returns
            ' without changing the set or the status text.
            empDatas = _mainForm.GetEmployeesInGrid()
            Dim searchCount As Integer = 0
            If (empDatas IsNot Nothing) Then
                searchCount = empDatas.Length
            Else
                bBusy = False
                Return
            End If
            Dim newEmployees() As Employee.EMP_DATA = Nothing
            Dim bSearchCheck As Boolean = True

            If (bSearchCheck) Then
                ' The grid already holds EMP_DATA structures, so no conversion step is needed
                ' before filtering out records already in the set.
                newEmployees = Me.GetNewEmployees(empDatas)
                If (newEmployees IsNot Nothing) Then
                    If (Me.CurrEmployeeSet IsNot Nothing) Then
                        Dim oldLen As Integer = Me.CurrEmployeeSet.Length
                        ReDim Preserve Me.CurrEmployeeSet(oldLen + newEmployees.Length - 1)
                        Array.Copy(newEmployees, 0, Me.CurrEmployeeSet, oldLen, newEmployees.Length)
                    Else
                        Me.CurrEmployeeSet = newEmployees
                    End If
                End If
            Else
                Me.CurrEmployeeSet = empDatas
            End If

            If (Me.CurrActiveEmployeeListNode IsNot Nothing) Then
                Dim sCollID As String = Me.GetCollectionIDFromListNode(Me.CurrActiveEmployeeListNode)
                Dim sListID As String = Me.GetListIDForNode(Me.CurrActiveEmployeeListNode)
                ' The whole merged set is passed to the active list, so records appended by
                ' earlier imports are passed again along with the new ones.
                Me.AddEmployeesToList(sCollID, sListID, Me.CurrEmployeeSet)
            End If

            If (empDatas IsNot Nothing) Then
                If Not bSearchCheck Then
                    Array.Sort(Me.CurrEmployeeSet, New Employee.EmployeeSorterByName)
                Else
                    If (newEmployees IsNot Nothing) Then
                        Array.Sort(Me.CurrEmployeeSet, New Employee.EmployeeSorterByName)
                    End If
                End If
            End If

            If (empDatas IsNot Nothing) Then
                ' When every grid employee is already present, nothing is redrawn, and the status
                ' gives how many were already displayed.
                If bSearchCheck AndAlso (newEmployees Is Nothing) Then
                    Try
                        TELTANORGlobal.CloseProgress()
                    Catch ex As Exception
                    End Try
                    If (searchCount = 0) Then
                        Me.DisplayStatus(String.Empty)
                    Else
                        Me.DisplayStatus("Load complete. " + searchCount.ToString + " record(s) found are already displayed.")
                    End If
                    bBusy = False
                    Return
                End If
                Try
                    Me.grdResults.Rows.Clear()
                Catch ex As Exception
                End Try
                Me.ShowSearchResults(Me.CurrEmployeeSet, False)
                If bSearchCheck Then
                    If searchCount - newEmployees.Length > 0 Then
                        Me.DisplayStatus("Load complete. " + newEmployees.Length.ToString + " new record(s) found.")
                    Else
                        Me.DisplayStatus("Load complete. " + newEmployees.Length.ToString + " record(s) found.")
                    End If
                Else
                    Me.DisplayStatus("Load complete. " + searchCount.ToString + " record(s) found.")
                End If
                ' Lets the redrawn grid paint before the name sort; the busy flag keeps a repeated
                ' menu click from starting a second run meanwhile.
                Application.DoEvents()
                Try
                    Me.grdResults.SortByColumn(GRDCOL.grdcolFullName, SortOrder.None)
                Catch ex As Exception
                End Try
            Else
                Try
                    Me.grdResults.Rows.Clear()
                Catch ex As Exception

                End Try
                Try
                    TELTANORGlobal.CloseProgress()
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            Me.DisplayStatus(String.Empty)
            bBusy = False
        End Try
        ' Clears the main form's status on normal completion and after a caught exception; this
        ' dialog's status is cleared only after a caught exception.
        _mainForm.DisplayStatus(String.Empty)
        bBusy = False
    End Sub

#End Region

#End Region
End Class
