' Fills and navigates the employee results grid of the list editor, and keeps the tree of
' collections and employee lists in step with the menus that act on them. Search or import results
' arrive as an array of employee records, and each record becomes one grid row whose Tag holds the
' record itself; later navigation reads the record back from that Tag to check its district before
' moving. Tree nodes are told apart only by depth: level 0 nodes count as collections, and level 1
' nodes count as employee lists. The dropdown builders clear and rebuild their items from the
' current tree each time they run, tagging each item with its node so the shared click handlers
' know the target. Many helpers wrap their work in empty Catch blocks, so a failure while
' refreshing the UI leaves it partly updated and raises no error.
Imports System.ComponentModel
Imports TELTANORSystem.TELTANORNetBase


Partial Public Class dlgEmployeeListEditor
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Moves the grid to rowindex, unless that row's employee has a non-empty SSN in a district the
    ''' user may not access; then it searches for the nearest allowed row instead. From row 0 the
    ''' search goes down, from the last row it goes up, and from a middle row it follows the
    ''' direction of travel. For example, with the current row at 5, a request for row 4 scans rows
    ''' 3, 2, 1 and 0. An out-of-range index does nothing.
    ''' </summary>
    Private Sub GoToRow(ByVal rowindex As Integer)
        If rowindex >= 0 AndAlso grdResults.Rows IsNot Nothing AndAlso rowindex < grdResults.RowCount Then
            ' Stays -1 when the grid has no current row, so for a middle row the test rowindex <
            ' currindex is false and the search goes downward.
            Dim currindex As Integer = -1
            If grdResults.CurrentRow IsNot Nothing Then
                currindex = grdResults.CurrentRow.Index
            End If
            Dim e As Employee.EMP_DATA = DirectCast(grdResults.Rows(rowindex).Tag, Employee.EMP_DATA)
            ' Only the requested row gets this SSN exemption; rows visited by the searches below
            ' are checked on district alone, whatever their SSN.
            If Not String.IsNullOrEmpty(e.SSN) Then
                If Not IsDistrictAllowed(e.District, True, True) Then
                    ' After the loop, e holds the last row examined, so rechecking its district
                    ' tells whether any allowed row was found. With a single-row grid the loop
                    ' never runs and the original row fails again.
                    If rowindex = 0 Then
                        Do While rowindex < grdResults.RowCount - 1
                            rowindex += 1
                            e = DirectCast(grdResults.Rows(rowindex).Tag, Employee.EMP_DATA)
                            If IsDistrictAllowed(e.District, True, True) Then
                                Exit Do
                            End If
                        Loop
                        If IsDistrictAllowed(e.District, True, True) Then
                            Try
                                ' Clears the status bar only if it still shows the security
                                ' message from an earlier refusal, so unrelated status text stays.
                                If SSManager.getStatusMessage() = "Your security settings do not allow you to work with this employee's data" Then DisplayStatus(Nothing)
                            Catch ex As Exception
                            End Try
                        Else
                            ' No allowed row exists in that direction, so the grid is left on its
                            ' current row and the user is told why.
                            DisplayStatus("Your security settings do not allow you to work with this employee's data")
                            Exit Sub
                        End If
                    ElseIf rowindex = grdResults.RowCount - 1 Then
                        ' Mirrors the downward search: scans upward from the last row, down to row
                        ' 0 at most.
                        Do While rowindex >= 1
                            rowindex -= 1
                            e = DirectCast(grdResults.Rows(rowindex).Tag, Employee.EMP_DATA)
                            If IsDistrictAllowed(e.District, True, True) Then
                                Exit Do
                            End If
                        Loop
                        If IsDistrictAllowed(e.District, True, True) Then
                            Try
                                If SSManager.getStatusMessage() = "Your security settings do not allow you to work with this employee's data" Then DisplayStatus(Nothing)
                            Catch ex As Exception
                            End Try
                        Else
                            DisplayStatus("Your security settings do not allow you to work with this employee's data")
                            Exit Sub
                        End If
                    Else
                        ' A target above the current row means the user is moving up, so the
                        ' search keeps going up. A target at or below the current row searches
                        ' downward.
                        If rowindex < currindex Then
                            Do While rowindex >= 1
                                rowindex -= 1
                                e = DirectCast(grdResults.Rows(rowindex).Tag, Employee.EMP_DATA)
                                If IsDistrictAllowed(e.District, True, True) Then
                                    Exit Do
                                End If
                            Loop
                            If IsDistrictAllowed(e.District, True, True) Then
                                Try
                                    If SSManager.getStatusMessage() = "Your security settings do not allow you to work with this employee's data" Then DisplayStatus(Nothing)
                                Catch ex As Exception
                                End Try
                            Else
                                DisplayStatus("Your security settings do not allow you to work with this employee's data")
                                Exit Sub
                            End If
                        Else
                            Do While rowindex < grdResults.RowCount - 1
                                rowindex += 1
                                e = DirectCast(grdResults.Rows(rowindex).Tag, Employee.EMP_DATA)
                                If IsDistrictAllowed(e.District, True, True) Then
                                    Exit Do
                                End If
                            Loop
                            If IsDistrictAllowed(e.District, True, True) Then
                                Try
                                    If SSManager.getStatusMessage() = "Your security settings do not allow you to work with this employee's data" Then DisplayStatus(Nothing)
                                Catch ex As Exception
                                End Try
                            Else
                                DisplayStatus("Your security settings do not allow you to work with this employee's data")
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
            ' By now rowindex is either the requested row or the allowed row the search stopped
            ' on. Any error from the grid's own GoToRow is ignored.
            Try
                grdResults.GoToRow(rowindex)
            Catch ex As Exception
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Replaces the grid contents with one row per element of pE, in array order. pE must hold at
    ''' least one element, because the row count and the final selection of row 0 both depend on it.
    ''' isImporting only changes the wording of the status message.
    ''' </summary>
    Private Sub ShowSearchResults(ByVal pE() As Employee.EMP_DATA, ByVal isImporting As Boolean)
        With grdResults
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
            .Rows.Clear()
            ' VB arrays start at 0, so element i fills row i. For example, a 3-element array gives
            ' UBound 2 and RowCount 3.
            .RowCount = UBound(pE) + 1
            Dim i As Integer
            For i = LBound(pE) To UBound(pE)
                'NOTE: NEVER USE a1.SSN when working with this grid of employees: users can drill down
                '      and see data for employees in districts user is not allowed to see. Recall that these
                '      same employees would have been consolidated if a consolidate got loaded by the user in this grid.

                .Item(0, i).Value = True
                ' Column 0, set just above, starts every loaded row checked; the select, deselect
                ' and invert helpers act on that same column.
                .Item(1, i).Value = pE(i).District
                .Item(GRDCOL.grdcolFullName, i).Value = EntryPoint._mainForm.getDisplayNameForGrid(pE(i))
                ' Shows only the first letter of the gender value's name, and shows "-" in place
                ' of "U".
                Dim sGender As String = pE(i).Gender.ToString.Substring(0, 1)
                If sGender = "U" Then sGender = "-"
                .Item(6, i).Value = sGender
                ' Column 3 is filled only when the last name is non-blank, as "Last, First
                ' Middle". For example, "Smith", "Ann" and an empty middle name give "Smith, Ann "
                ' with a trailing space, because Space(1) is always added.
                If String.IsNullOrEmpty(Trim(pE(i).HLName)) Then
                    .Item(3, i).Value = Nothing
                Else
                    .Item(3, i).Value = Trim(pE(i).HLName) & ", " & Trim(pE(i).HFName) & Space(1) & Trim(pE(i).HMName)
                End If
                .Item(4, i).Value = Trim(pE(i).PName)

                'IMPORTANT: virtual column to display ssn according to Users current EMX Rights (F,P, or N access)
                .Item(5, i).Tag = pE(i).SSN
                'Since .value is a complete hack job for Virtual Column it is NO LONGER the canonical source for ssn:
                'it is mere a value for display and because the system might decide to display Asterisk *** in for ssn here.
                .Item(5, i).Value = EntryPoint._mainForm.EnforceUserSecForGrid(pE(i), EntryPoint._mainForm._GETEMXByte11, EntryPoint._mainForm._GETEMXByte12)
                'End "IMPORTANT Comment" on Zoomable virtual column ssn in Consolidations grid.

                .Item(7, i).Value = pE(i).EmpType
                .Item(8, i).Value = pE(i).WorkLocation
                .Item(9, i).Value = pE(i).BargainingUnit
                .Item(10, i).Value = pE(i).ReportCode
                .Item(11, i).Value = pE(i).LeaveGroup
                ' A termination date shows only when TermFlag is "Y" in either case; a Nothing or
                ' any other flag leaves the cell empty.
                If Not pE(i).TermFlag Is Nothing Then
                    If UCase(pE(i).TermFlag) = "Y" Then
                        .Item(12, i).Value = getMMDDYYYYDateFromDate(pE(i).TermDate)
                    Else
                        .Item(12, i).Value = Nothing
                    End If
                Else
                    .Item(12, i).Value = Nothing
                End If
                .Item(13, i).Value = EntryPoint._mainForm.GetTrimmedPhoneNumber(pE(i).WorkPhone.Number.ToString)
                .Item("colExtRef", i).Value = pE(i).ExtRef

                ' The whole record travels with the row, and GoToRow reads its district back from
                ' here. The cell values above are for display only.
                .Rows(i).Tag = pE(i)
            Next i
            ' Focuses the grid and selects its first row, so the list opens at its top record.
            .Select()
            .Rows(0).Selected = True
        End With

        If isImporting = False Then
            ' The count comes from the array bound, not the grid. For example, 3 elements give
            ' "Search complete. 3 record(s) found."
            EntryPoint._mainForm.DisplayStatus("Search complete. " & (UBound(pE) + 1).ToString & " record(s) found.")
        Else
            EntryPoint._mainForm.DisplayStatus("Load complete. " & (UBound(pE) + 1).ToString & " record(s) added.")
        End If
        TELTANORGlobal.CloseProgress()  'Close the progress window always
    End Sub


    ''' <summary>
    ''' Toggles the tree-editing buttons together with the tree's checkboxes. ExpandAll runs whether
    ''' enabling or disabling, so the whole tree is expanded afterwards either way.
    ''' </summary>
    Private Sub EnableDisableTreeEditButtons(ByVal enable As Boolean)
        Try
            tsbDeleteListOrNode.Enabled = enable
            tsbOrganizeLists.Enabled = enable
            treeEmp.CheckBoxes = enable
            treeEmp.ExpandAll()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Switches the grid's edit tools as a group. When disabled, column 0 is both hidden and
    ''' read-only, so checking rows is possible only in edit mode.
    ''' </summary>
    Private Sub EnableDisableGridEditButtons(ByVal enable As Boolean)
        Try
            tsbImportEmployees.Enabled = enable
            tsbExportEmployees.Enabled = enable
            tsbRemoveEmployee.Enabled = enable
            tsbSelectEmployees.Enabled = enable
            tsbSearchEmployees.Enabled = enable
            tsmExportEmployees.Enabled = enable
            tsmRemoveEmployee.Enabled = enable
            ' Column 0 is the checkbox column that the selection helpers and ShowSearchResults
            ' write to.
            grdResults.Columns(0).Visible = enable
            grdResults.Columns(0).ReadOnly = Not enable
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Checks every row by writing True to column 0 through the grid's SetCellValue. An empty grid
    ''' returns at once.
    ''' </summary>
    Private Sub SelectAll()
        Try
            If grdResults.Rows.Count <= 0 Then Exit Sub
            Dim gvr As DataGridViewRow
            For Each gvr In grdResults.Rows
                grdResults.SetCellValue(0, gvr.Index, True)
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Same walk as SelectAll, but clears column 0 on every row.
    ''' </summary>
    Private Sub DeSelectAll()
        Try
            If grdResults.Rows.Count <= 0 Then Exit Sub
            Dim gvr As DataGridViewRow
            For Each gvr In grdResults.Rows
                grdResults.SetCellValue(0, gvr.Index, False)
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Flips each row's column 0 value. CBool turns a cell holding Nothing into False, so such a
    ''' row becomes checked. An error on any row ends the loop there, and the remaining rows keep
    ''' their values.
    ''' </summary>
    Private Sub InvertSelection()
        Try
            If grdResults.Rows.Count <= 0 Then Exit Sub
            Dim gvr As DataGridViewRow
            For Each gvr In grdResults.Rows
                Dim b As Boolean = CBool(grdResults.GetCellValue(0, gvr.Index))
                grdResults.SetCellValue(0, gvr.Index, Not b)
            Next
        Catch ex As Exception
        End Try
    End Sub


    Private Sub RemoveSelectedEmployeesFromGrid()
    End Sub


    ''' <summary>
    ''' The root node also sits at level 0, so it counts as a collection here. Use IsNodeRootNode to
    ''' tell it apart.
    ''' </summary>
    Private Function IsNodeACollection(ByVal node As TreeNode) As Boolean
        Dim isCollection As Boolean = False
        If node IsNot Nothing Then
            isCollection = node.Level = 0
        End If
        Return isCollection
    End Function


    ''' <summary>
    ''' Only level 1 counts as a list; the root and collections (level 0) and any deeper nodes
    ''' return False, as does Nothing.
    ''' </summary>
    Private Function IsNodeAnEmployeeList(ByVal node As TreeNode) As Boolean
        Dim isList As Boolean = False
        If node IsNot Nothing Then isList = node.Level = 1
        Return isList
    End Function


    ''' <summary>
    ''' Needs both level 0 and text equal to ROOTNODE_NAME, so a collection at level 0 with
    ''' different text is not the root.
    ''' </summary>
    Private Function IsNodeRootNode(ByVal node As TreeNode) As Boolean
        Dim isRoot As Boolean = False
        If node IsNot Nothing Then
            isRoot = node.Level = 0 AndAlso node.Text = ROOTNODE_NAME
        End If
        Return isRoot
    End Function


    ''' <summary>
    ''' Rebuilds the display text of every list node from its name, adding " (Readonly)" when the
    ''' list is not editable and then " (Active)" for the current list. For example, an editable
    ''' active list named Payroll reads "Payroll (Active)", and a read-only active one reads
    ''' "Payroll (Readonly) (Active)".
    ''' </summary>
    Private Sub HighlightCurrentlyActiveEmployeeList()
        Try
            Dim nodes As TreeNode() = GetAllNodesOfTreeView(treeEmp) 'all nodes
            If nodes Is Nothing Then Exit Sub
            Dim n As TreeNode
            For Each n In nodes
                If IsNodeAnEmployeeList(n) Then
                    'Deal with the list node
                    Dim d As String = GetCollectionOrListNameForNode(n)
                    Dim cd As String = String.Empty
                    ' cd stays empty when there is no active list. A list counts as active when
                    ' its name matches, not when it is the same node.
                    If CurrActiveEmployeeListNode IsNot Nothing Then cd = GetCollectionOrListNameForNode(CurrActiveEmployeeListNode)
                    Dim isActiveList As Boolean = cd = d
                    If Not IsListEditable(n) Then d &= " (Readonly)"
                    If isActiveList Then
                        'special treatment for currently active list
                        n.Text = d & " (Active)"
                        ' While the active list is found, the edit button is available only when
                        ' the grid is not already in edit mode.
                        tsbEditEmployees.Enabled = Not GridEditMode
                    Else
                        n.Text = d    'assign the possibly new display value for the list node
                    End If

                End If
            Next
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds the "add list in" submenus of both the menu strip and the context menu, giving one
    ''' item per collection tagged with its node. Each item calls
    ''' HandleAddNewEmployeeListToCollection, which reads the target collection from that Tag.
    ''' </summary>
    Private Sub UpdateAddNewEmployeeListToCollectionDropdown()
        Try
            'update menutstrip
            With tsmiAddListIn
                Try
                    ' Removing before adding keeps exactly one subscription however often this
                    ' runs; RemoveHandler does nothing when no handler is attached.
                    RemoveHandler tsmiAddListInNew.Click, AddressOf HandleAddNewEmployeeListToCollection
                    AddHandler tsmiAddListInNew.Click, AddressOf HandleAddNewEmployeeListToCollection
                Catch ex As Exception
                End Try
                With .DropDownItems
                    .Clear()
                    Dim nodes() As TreeNode = GetAllCollectionNodes()
                    ' With no collection nodes this returns before the context menu section, so
                    ' that menu keeps whatever items it had.
                    If nodes Is Nothing Then Exit Sub
                    Dim n As TreeNode
                    For Each n In nodes
                        .Add(n.Text, Nothing, AddressOf HandleAddNewEmployeeListToCollection).Tag = n
                    Next
                End With
            End With

            'update contextmenu
            With csmiAddListIn
                Try
                    RemoveHandler csmiAddListInNew.Click, AddressOf HandleAddNewEmployeeListToCollection
                    AddHandler csmiAddListInNew.Click, AddressOf HandleAddNewEmployeeListToCollection
                Catch ex As Exception
                End Try
                With .DropDownItems
                    .Clear()
                    Dim nodes() As TreeNode = GetAllCollectionNodes()
                    If nodes Is Nothing Then Exit Sub
                    Dim n As TreeNode
                    For Each n In nodes
                        .Add(n.Text, Nothing, AddressOf HandleAddNewEmployeeListToCollection).Tag = n
                    Next
                End With
            End With
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Returns every level 0 node, root included, in tree order. The array grows by one with ReDim
    ''' Preserve for each match. It is Nothing rather than empty when nothing matches or an error
    ''' occurs, so callers test Is Nothing.
    ''' </summary>
    Private Function GetAllCollectionNodes() As TreeNode()
        Dim l() As TreeNode = Nothing
        Try
            'return an array of all tree nodes of type collection
            Dim nodes As TreeNode() = GetAllNodesOfTreeView(treeEmp)
            If nodes Is Nothing Then Return l
            Dim c As Integer = 0
            Dim n As TreeNode
            For Each n In nodes
                If IsNodeACollection(n) Then
                    ReDim Preserve l(c)
                    l(c) = n
                    c += 1
                End If
            Next
        Catch ex As Exception
        End Try
        Return l
    End Function


    ''' <summary>
    ''' Same pattern as GetAllCollectionNodes for level 1 nodes; returns Nothing when the tree holds
    ''' no lists.
    ''' </summary>
    Private Function GetAllEmployeeListNodes() As TreeNode()
        Dim l() As TreeNode = Nothing
        Try
            'return an array of all tree nodes of type list
            Dim nodes As TreeNode() = GetAllNodesOfTreeView(treeEmp)
            If nodes Is Nothing Then Return l
            Dim c As Integer = 0
            Dim n As TreeNode
            For Each n In nodes
                If IsNodeAnEmployeeList(n) Then
                    ReDim Preserve l(c)
                    l(c) = n
                    c += 1
                End If
            Next
        Catch ex As Exception
        End Try
        Return l
    End Function


    ''' <summary>
    ''' Returns the first top-level node, or Nothing when the tree is empty, since the indexing
    ''' error is swallowed.
    ''' </summary>
    Private Function GetRootNode() As TreeNode
        Dim n As TreeNode = Nothing
        Try
            n = treeEmp.Nodes(0)
        Catch ex As Exception
        End Try
        Return n
    End Function


    ''' <summary>
    ''' Rebuilds four submenus: copy and move on both the menu strip and the context menu. Each gets
    ''' one item per collection tagged with its node, then a separator, then "New Collection..."
    ''' with no Tag, which lets the handler tell a new collection from an existing one.
    ''' </summary>
    Private Sub UpdateCopyMoveListsToCollectionDropdown()
        Try
            Dim collnodes() As TreeNode = GetAllCollectionNodes()

            With tsmiCopySelectedLists.DropDownItems
                .Clear()
                ' The collection list is shared by all four blocks, so an empty tree returns here
                ' and leaves all four submenus cleared but not refilled.
                If collnodes Is Nothing Then Exit Sub
                Dim n As TreeNode
                For Each n In collnodes
                    .Add(n.Text, Nothing, AddressOf HandleCopyEmployeeListToCollection).Tag = n
                Next
                Dim s As New ToolStripSeparator
                .Add(s)
                .Add("New Collection...", Nothing, AddressOf HandleCopyEmployeeListToCollection)
            End With

            With csmiCopySelectedLists.DropDownItems
                .Clear()
                If collnodes Is Nothing Then Exit Sub
                Dim n As TreeNode
                For Each n In collnodes
                    .Add(n.Text, Nothing, AddressOf HandleCopyEmployeeListToCollection).Tag = n
                Next
                Dim s As New ToolStripSeparator
                .Add(s)
                .Add("New Collection...", Nothing, AddressOf HandleCopyEmployeeListToCollection)
            End With

            With tsmiMoveSelectedLists.DropDownItems
                .Clear()
                If collnodes Is Nothing Then Exit Sub
                Dim n As TreeNode
                For Each n In collnodes
                    .Add(n.Text, Nothing, AddressOf HandleMoveEmployeeListToCollection).Tag = n
                Next
                Dim s As New ToolStripSeparator
                .Add(s)
                .Add("New Collection...", Nothing, AddressOf HandleMoveEmployeeListToCollection)
            End With

            With csmiMoveSelectedLists.DropDownItems
                .Clear()
                If collnodes Is Nothing Then Exit Sub
                Dim n As TreeNode
                For Each n In collnodes
                    .Add(n.Text, Nothing, AddressOf HandleMoveEmployeeListToCollection).Tag = n
                Next
                Dim s As New ToolStripSeparator
                .Add(s)
                .Add("New Collection...", Nothing, AddressOf HandleMoveEmployeeListToCollection)
            End With
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' The sender picks which menus are refilled: the toolbar export button fills the menu-strip
    ''' copy and move submenus for the selected employees, and the context export item fills the
    ''' context copy and move submenus for the current employee. Any other sender changes nothing.
    ''' </summary>
    Private Sub UpdateCopyMoveEmployeesToListDropdown(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim listnodes() As TreeNode = GetAllEmployeeListNodes()
            If sender Is tsbExportEmployees Then
                'do toolstrip menus only

                'export
                With tsmiCopyEmployeesTo.DropDownItems
                    .Clear()
                    If listnodes Is Nothing Then Exit Sub
                    Dim n As TreeNode
                    For Each n In listnodes
                        ' Only editable lists are offered as targets, and read-only lists are left
                        ' out entirely.
                        If IsListEditable(n) Then
                            Dim ti As ToolStripItem = .Add(n.Text, Nothing, AddressOf HandleCopySelectedEmployeesToList)
                            ti.Tag = n
                            ' The active list is listed but greyed out, so employees cannot be
                            ' copied or moved onto the list they are already in.
                            If n Is CurrActiveEmployeeListNode Then ti.Enabled = False
                            ti = Nothing
                        End If
                    Next
                End With

                'move
                With tsmiMoveEmployeesTo.DropDownItems
                    .Clear()
                    If listnodes Is Nothing Then Exit Sub
                    Dim n As TreeNode
                    For Each n In listnodes
                        If IsListEditable(n) Then
                            Dim ti As ToolStripItem = .Add(n.Text, Nothing, AddressOf HandleMoveSelectedEmployeesToList)
                            ti.Tag = n
                            If n Is CurrActiveEmployeeListNode Then ti.Enabled = False
                            ti = Nothing
                        End If
                    Next
                End With
            ElseIf sender Is tsmExportEmployees Then    'do contextmenu menus only

                'export
                With csmiCopyEmployeesTo.DropDownItems
                    .Clear()
                    If listnodes Is Nothing Then Exit Sub
                    Dim n As TreeNode
                    For Each n In listnodes
                        If IsListEditable(n) Then
                            ' The context menu items use the current-employee handlers, while the
                            ' toolbar items above use the selected-employees handlers.
                            Dim ti As ToolStripItem = .Add(n.Text, Nothing, AddressOf HandleCopyCurrentEmployeeToList)
                            ti.Tag = n
                            If n Is CurrActiveEmployeeListNode Then ti.Enabled = False
                            ti = Nothing
                        End If
                    Next
                End With

                'move
                With csmiMoveEmployeesTo.DropDownItems
                    .Clear()
                    If listnodes Is Nothing Then Exit Sub
                    Dim n As TreeNode
                    For Each n In listnodes
                        If IsListEditable(n) Then
                            Dim ti As ToolStripItem = .Add(n.Text, Nothing, AddressOf HandleMoveCurrentEmployeeToList)
                            ti.Tag = n
                            If n Is CurrActiveEmployeeListNode Then ti.Enabled = False
                            ti = Nothing
                        End If
                    Next
                End With

            End If
        Catch ex As Exception
        End Try
    End Sub



End Class
