' Toolbar, context-menu and tree-view event handlers for the employee list editor. The tree holds
' collection nodes and employee-list nodes, and each node's Tag carries its DataRow from dtNodes
' or dtLists. Double-clicking a list node makes it CurrActiveEmployeeListNode and loads its
' employees into grdResults. The import commands refuse to run until such an active node exists.
' The Edit buttons toggle TreeEditMode and GridEditMode, and each mode disables the other's
' controls. Load, Shown and FormClosing restore and save the form, grid and tree settings, and
' most handlers discard exceptions in empty Catch blocks.
#Region " Imports "

Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.GUI.Controls

#End Region

Partial Public Class dlgEmployeeListEditor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Backed by _treeEditMode and flipped by tsbEditLists_Click. While True, the grid context menu
    ''' disables Export/Remove and tsbNewEmployeeList is disabled.
    ''' </summary>
    Public Property TreeEditMode As Boolean
        Get
            Return _treeEditMode
        End Get
        Set(value As Boolean)
            _treeEditMode = value

        End Set
    End Property
    ''' <summary>
    ''' Read live from chkAddToGrid on every call; no copy of the checkbox state is kept.
    ''' </summary>
    Public ReadOnly Property IsCumulativeSearchMode() As Boolean
        Get
            Return chkAddToGrid.Checked
        End Get
    End Property
    ''' <summary>
    ''' Prepares the grid context menu just before it appears. Captions name the employee in the
    ''' current row; for example, a row whose full name is "Ann Lee" gives "Export Ann Lee", while
    ''' row -1 keeps the plain captions.
    ''' </summary>
    Private Sub cmsEmployees_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsEmployees.Opening

        Try

            'Retrieve id of employee which app. users right clicked on. 
            Dim row As Integer = grdResults.GetCurrentRow()
            Dim employeeName As String = String.Empty
            If row >= 0 Then
                ' The full-name column is read as the employee name. A negative row means there is no
                ' current row, and the plain menu captions are kept.
                employeeName = grdResults.GetCellValue(GRDCOL.grdcolFullName, row)
            End If

            If Not String.IsNullOrEmpty(employeeName) Then
                tsmExportEmployees.Text = "Export " & employeeName
                tsmRemoveEmployee.Text = "Remove " & employeeName
            Else
                tsmExportEmployees.Text = "Export"
                tsmRemoveEmployee.Text = "Remove"

            End If

            ' Enabling depends only on having a current row and tree edit mode being off. A valid
            ' row with an empty full name therefore still enables both items, under the plain
            ' captions.
            Dim enaExportDelete As Boolean = Not grdResults.GetCurrentRow < 0 AndAlso Not TreeEditMode
            tsmExportEmployees.Enabled = enaExportDelete
            tsmRemoveEmployee.Enabled = enaExportDelete

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' A search needs a target list, so it stops with a status message when no list node is active.
    ''' </summary>
    Private Sub tsbSearchEmployees_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSearchEmployees.Click

        If Me.CurrActiveEmployeeListNode Is Nothing Then
            DisplayStatus("Please select a list to add to")
            Exit Sub
        End If

        DisplayStatus("Invoking search. Please wait...")
        ' Pumps pending messages so the status text is painted before the import starts; other
        ' queued UI events also run at this point.
        System.Windows.Forms.Application.DoEvents()
        ImportEmployeesFromSearch(sender, e)

    End Sub

    ''' <summary>
    ''' Shared by the toolbar button and the tree context item, so both rebuild the copy/move
    ''' dropdown from the current collections each time it opens.
    ''' </summary>
    Private Sub tsbOrganizeLists_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbOrganizeLists.DropDownOpening, csmiOrganizeLists.DropDownOpening
        UpdateCopyMoveListsToCollectionDropdown()
    End Sub


    ''' <summary>
    ''' Stores the splitter position as a string, then saves form and grid settings. The grid key
    ''' "ELEgrid" and the True/False/False flags match the LoadGridSettings call in Shown, so the
    ''' two must change together. Errors are swallowed so closing is never blocked.
    ''' </summary>
    Private Sub dlgEmployeeListEditor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            modGlobal.SettingsELETreeWidth = SplitContainer1.SplitterDistance.ToString()
            SaveCustomSettings.SaveFormSettings(Me, "")
            SaveCustomSettings.SaveGridSettings(Me.grdResults, True, False, False, "ELEgrid")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub dlgEmployeeListEditor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            ' Passes 835 and 584 with the form, then restores the tree pane width. If
            ' LoadFormSettings throws, LoadTreeWidth is skipped.
            SaveCustomSettings.LoadFormSettings(Me, 835, 584, "")
            LoadTreeWidth()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs once the form is visible. It takes the main form's current status message, applies
    ''' search settings and restores the grid under the same "ELEgrid" key used on close. It then
    ''' applies the tree colours and font from the global settings and expands every node. An
    ''' exception skips all the remaining steps silently.
    ''' </summary>
    Private Sub dlgEmployeeListEditor_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Try

            mainFormStatus = EntryPoint._mainForm.GetStatusMessage
            EnforceEmployeeSearchSettings()
            SaveCustomSettings.LoadGridSettings(Me.grdResults, True, False, False, "ELEgrid")
            LoadEmpListTreeBackColor(SettingsEmpListTreeBackColor)
            LoadEmpListTreeForeColor(SettingsEmpListTreeForeColor)
            LoadEmpListTreeFont(SettingsEmpListTreeFontBold, SettingsEmpListTreeFontWeight)
            treeEmp.ExpandAll()
        Catch ex As Exception

        End Try

    End Sub


    '/// ENABLE/DISABLE SECTION
    Private Sub treeEmp_BeforeCheck(sender As Object, e As TreeViewCancelEventArgs) Handles treeEmp.BeforeCheck
    End Sub


    Private Sub tsbPrintForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbPrintForm.Click, tsmPrint.Click

        Try

            ' Shared by the toolbar button and the menu item; both print the whole form.
            modGlobal.PrintForm(Me, True, True, "")

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Column 0 is hidden while OutputGrid runs, which keeps it out of the output. It is then shown
    ''' again and put back at display position 0.
    ''' </summary>
    Private Sub tsbGridOutput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbGridOutput.Click, tsmGridOutput.Click
        Try
            Me.grdResults.Columns(0).Visible = False
            Me.grdResults.OutputGrid()
            Me.grdResults.Columns(0).Visible = True
            Me.grdResults.Columns(0).DisplayIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsmClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbClose.Click, tsmClose.Click
        ' Callers using ShowDialog see Cancel, whichever of the two close controls was used.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub tsmClearScreen_Click(sender As Object, e As EventArgs) Handles tsbClearScreen.Click, tsmClearScreen.Click
        ' Both clear controls delegate to ClearForm with the original sender and arguments.
        ClearForm(sender, e)
    End Sub

    ''' <summary>
    ''' tsbEditLists and csmEditLists toggle tree edit mode, and every other sender toggles grid
    ''' edit mode. Captions always name the next action: "Edit" while the mode is off and "Inspect"
    ''' while it is on. The Static flag is shared by all four senders, so a call that arrives while
    ''' another is still running does nothing. It is reset after the Try block, so a caught
    ''' exception cannot leave it set.
    ''' </summary>
    Private Sub tsbEditLists_Click(sender As Object, e As EventArgs) Handles tsbEditLists.Click, tsbEditEmployees.Click, csmEditLists.Click, tsmEditEmployees.Click

        Static queryUserOn As Boolean = False
        If Not queryUserOn Then
            queryUserOn = True

            Try
                If sender Is tsbEditLists OrElse sender Is csmEditLists Then
                    TreeEditMode = Not TreeEditMode
                    ' Grid editing is only blocked while a list is active. With no active list,
                    ' tsbEditEmployees keeps its current enabled state.
                    If CurrActiveEmployeeListNode IsNot Nothing Then
                        tsbEditEmployees.Enabled = Not TreeEditMode 'if user has an active listview node then tree/grid editing cannot be active at the same time.
                    End If
                    ' The tree edit buttons follow the new mode before the captions are swapped.
                    EnableDisableTreeEditButtons(TreeEditMode)

                    If Not TreeEditMode Then
                        tsbEditLists.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap
                        tsbEditLists.Text = "Edit"
                        tsbEditLists.ToolTipText = "Edit existing Employee List(s)/Collection(s)"
                        csmEditLists.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap
                        csmEditLists.Text = "Edit"
                        csmEditLists.ToolTipText = "Edit existing Employee List(s)/Collection(s)"
                    Else
                        tsbEditLists.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH224").ToBitmap
                        tsbEditLists.Text = "Inspect"
                        tsbEditLists.ToolTipText = "Switch to Inspect Mode."
                        csmEditLists.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH224").ToBitmap
                        csmEditLists.Text = "Inspect"
                        csmEditLists.ToolTipText = "Switch to Inspect Mode."
                    End If
                Else
                    ' Entering grid edit mode disables both tree edit controls. The change to
                    ' tsbEditLists.Enabled raises EnabledChanged, which also disables the whole
                    ' tree context menu.
                    GridEditMode = Not GridEditMode
                    tsbEditLists.Enabled = Not Me.GridEditMode
                    csmEditLists.Enabled = Not Me.GridEditMode
                    EnableDisableGridEditButtons(GridEditMode)

                    If Not GridEditMode Then
                        tsbEditEmployees.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap
                        tsbEditEmployees.Text = "Edit"
                        tsbEditEmployees.ToolTipText = "Turn on Edit Mode"
                        tsmEditEmployees.Image = TELTANORGlobal.GetTELTANORIcon("icoUP24").ToBitmap
                        tsmEditEmployees.Text = "Edit"
                        tsmEditEmployees.ToolTipText = "Turn on Edit Mode"
                    Else
                        tsbEditEmployees.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH224").ToBitmap
                        tsbEditEmployees.Text = "Inspect"
                        tsbEditEmployees.ToolTipText = "Switch to Inspect Mode."
                        tsmEditEmployees.Image = TELTANORGlobal.GetTELTANORIcon("icoSEARCH224").ToBitmap
                        tsmEditEmployees.Text = "Inspect"
                        tsmEditEmployees.ToolTipText = "Switch to Inspect Mode."
                    End If
                End If

                ' Evaluated after either branch, so a new list can only be created when tree
                ' editing is available but not switched on.
                Me.tsbNewEmployeeList.Enabled = tsbEditLists.Enabled AndAlso Not TreeEditMode

            Catch ex As Exception

            End Try
            queryUserOn = False
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all three selection items and picks the action from the identity of the
    ''' sender.
    ''' </summary>
    Private Sub tsmiSelectAllEmployees_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSelectAllEmployees.Click, tsmiSelectNoEmployees.Click, tsmiInvertEmployeeSelection.Click

        Try

            If sender Is tsmiSelectAllEmployees Then
                SelectAll()

            ElseIf sender Is tsmiSelectNoEmployees Then
                DeSelectAll()

            ElseIf sender Is tsmiInvertEmployeeSelection Then
                InvertSelection()

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsbEditLists_EnabledChanged(sender As Object, e As EventArgs) Handles tsbEditLists.EnabledChanged
        Try
            ' Keeps the tree context menu in step with tsbEditLists, so grid edit mode disables
            ' right-click list commands as well.
            Me.cmsEmployeeLists.Enabled = tsbEditLists.Enabled
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmsEmployeeLists_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmsEmployeeLists.Opening

        Try
            ' Each context item mirrors its toolbar counterpart. Rename has no button of its own
            ' and follows the Organize button.
            csmiNewEmployeeList.Enabled = tsbNewEmployeeList.Enabled
            csmiDeleteListOrNode.Enabled = tsbDeleteListOrNode.Enabled
            csmiOrganizeLists.Enabled = tsbOrganizeLists.Enabled
            csmiRenameListOrCollection.Enabled = tsbOrganizeLists.Enabled
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TreeNodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles treeEmp.NodeMouseClick

        Try
            ' The right-clicked node is selected first, so commands that read SelectedNode, such
            ' as rename and delete, act on it. The click point is in tree coordinates and is
            ' converted to screen coordinates for Show.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Me.treeEmp.SelectedNode = e.Node
                Me.cmsEmployeeLists.Show(treeEmp.PointToScreen(e.Location))

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub treeEmp_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles treeEmp.NodeMouseDoubleClick

        Try
            ' Forwards treeEmp as the sender; HandleNodeDoubleClick uses that to decide whether it
            ' may fall back to the clicked node.
            HandleNodeDoubleClick(sender, EventArgs.Empty, e.Node)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads a list node into the grid. The root node, which has no Parent, is ignored. Only a node
    ''' whose Tag is a DataRow belonging to dtLists is loaded; any other node returns without
    ''' changing the grid.
    ''' </summary>
    Private Sub HandleNodeDoubleClick(sender As Object, e As EventArgs, ByRef selNode As TreeNode)

        Try
            'verify that a node was double clicked and that it wasn't the root node
            If selNode.Parent Is Nothing Then
                Exit Sub
            Else
                ' Assigned before the checks below, so a non-root node that then fails them still
                ' becomes the active node.
                CurrActiveEmployeeListNode = selNode
            End If

            Dim eNode As TreeNode
            eNode = treeEmp.SelectedNode
            'what about when the user right-clicks on the node?
            If eNode Is Nothing Then
                ' From the tree, a missing selection ends the call. From another caller, such as
                ' the add-list menu item, the passed node is used instead.
                If sender Is treeEmp Then
                    Exit Sub
                Else
                    eNode = selNode
                End If
            End If

            Dim objData As Object = eNode.Tag

            If objData Is Nothing Then Exit Sub
            ' The type test is exact, so only an object whose runtime type is DataRow itself
            ' passes.
            If objData.GetType IsNot GetType(DataRow) Then Exit Sub

            Dim oDR As DataRow = CType(objData, DataRow)
            If oDR.Table IsNot dtLists Then
                Exit Sub
            End If

            'the node is an employee list: its tag holds a DataRow from dtLists
            Dim empList As Employee.EMPLOYEE_LIST = CType(oDR("listentry"), Employee.EMPLOYEE_LIST)
            'show/set the active employee list pointer
            DisplayStatus("Displaying list. Please wait...")
            ' Lets the status text paint before the possibly slow load.
            System.Windows.Forms.Application.DoEvents()
            ' When the list is not on file, or its employees were already retrieved, the employees
            ' are built in memory from the collection and list ids and passed to the search.
            ' Otherwise the search receives the list object and node, which lets it fetch the
            ' employees.
            If Not IsEmpListOnFile(eNode) OrElse WasEmployeesListRetrievedForList(empList) Then
                Dim collectionID As String = GetCollectionIDFromListNode(eNode)
                Dim listID As String = GetListIDForNode(eNode)
                Dim emps() As Employee.EMP_DATA = GetEmployeesInList(collectionID, listID)
                InvokeEmployeeListSearch(TELTANORClass.UserDiNo, emps)
            Else
                InvokeEmployeeListSearch(TELTANORClass.UserDiNo, empList, eNode)
            End If

        Catch ex As Exception
            ' Unlike most handlers here, a failure is reported in the status bar.
            DisplayStatus("Unable to display list: " & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Renames the selected non-root node. Any node that is not an employee list is treated as a
    ''' collection. The dialog is prefilled with the current names, and an empty answer falls back
    ''' to the default names.
    ''' </summary>
    Private Sub csmiRenameListOrCollection_Click(sender As Object, e As System.EventArgs) Handles csmiRenameListOrCollection.Click
        Try
            Dim currNode As TreeNode = Me.treeEmp.SelectedNode
            If currNode Is Nothing Then Exit Sub
            If IsNodeRootNode(currNode) Then Exit Sub
            Dim nodeIsList As Boolean = IsNodeAnEmployeeList(currNode)
            Dim nodeIsCollection As Boolean = Not nodeIsList
            Dim currListName As String = String.Empty
            Dim currCollName As String = String.Empty

            If nodeIsCollection Then
                currCollName = GetCollectionOrListNameForNode(currNode)
            Else
                ' For a list node, the parent supplies the collection name shown alongside the
                ' list name.
                currCollName = GetCollectionOrListNameForNode(currNode.Parent)
                currListName = GetCollectionOrListNameForNode(currNode)
            End If

            Dim nameData As New dlgEmpListNameInput.EmpListNameInputRequest(nodeIsCollection, currCollName, nodeIsList, currListName)

            With dlgEmpListNameInput
                .CurrInputRequest = nameData
                .ShowDialog(Me)
                ' Cancelling the dialog leaves the tree and tables untouched.
                If .DialogResult <> Windows.Forms.DialogResult.OK Then

                    Exit Sub
                Else
                    Dim nameResponse As dlgEmpListNameInput.EmplListNameInputResponse = .CurrInputResponse
                    If String.IsNullOrEmpty(nameResponse.CollectionName) Then
                        nameResponse.CollectionName = DEFAULT_COLLECTION_NAME
                    End If
                    If nodeIsList AndAlso String.IsNullOrEmpty(nameResponse.ListName) Then
                        nameResponse.ListName = DEFAULT_LIST_NAME
                    End If
                    'verify that the names don't currently exist
                    'If the name is not being retained, then increment it 
                    ' in order to make it unique
                    Dim currName As String = GetCollectionOrListNameForNode(currNode)
                    Dim verifyName As String = nameResponse.CollectionName
                    ' currName is the name of the node being renamed. Keeping that name skips the
                    ' suffixing. Otherwise "_2" is appended until the name is free; for example,
                    ' "Team" becomes "Team_2", and then "Team_2_2" if that name is also taken. The
                    ' loop stops early if suffixing produces currName.
                    If currName <> verifyName Then
                        Do While DoesCollectionNameExist(verifyName)
                            If verifyName = currName Then Exit Do
                            verifyName &= "_2"
                        Loop
                        nameResponse.CollectionName = verifyName
                    End If

                    verifyName = nameResponse.ListName
                    ' List names are only made unique when the node is a list. For a collection
                    ' node, ListName is passed through as the dialog returned it.
                    If nodeIsList AndAlso currName <> verifyName Then
                        Do While DoesListNameExist(verifyName)
                            If verifyName = currName Then Exit Do
                            verifyName &= "_2"
                        Loop
                        nameResponse.ListName = verifyName
                    End If

                    ' Applies both names to the node through UpdateTreeNode.
                    UpdateTreeNode(currNode, nameResponse.CollectionName, nameResponse.ListName)

                End If
            End With

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The sender must be a ToolStripMenuItem whose Tag is the target collection node. A Nothing
    ''' Tag means the user is asked for a new collection too. Any other sender returns at once.
    ''' </summary>
    Private Sub HandleAddNewEmployeeListToCollection(sender As Object, e As EventArgs)
        Try
            Try
                'adds a new employee list to a collection
                '-------------------------------------
                Dim mitemClicked As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
                If mitemClicked Is Nothing Then Exit Sub

                Dim currNode As TreeNode = CType(mitemClicked.Tag, TreeNode)
                'NOTE: If null then a new collection will be created.
                Dim listName As String = ""
                Dim collName As String = ""

                Dim queryForNewCollection As Boolean
                listName = dlgEmployeeListEditor.DEFAULT_LIST_NAME
                collName = dlgEmployeeListEditor.DEFAULT_COLLECTION_NAME
                If Not currNode Is Nothing Then
                    collName = GetCollectionOrListNameForNode(currNode)
                End If
                ' This flag tells the name dialog whether the collection name is editable, and
                ' later decides whether a dtNodes row is created.
                queryForNewCollection = currNode Is Nothing

                Dim nameData As New dlgEmpListNameInput.EmpListNameInputRequest(queryForNewCollection, collName, True, listName)

                With dlgEmpListNameInput
                    .CurrInputRequest = nameData
                    .ShowDialog(Me)

                    If .DialogResult <> Windows.Forms.DialogResult.OK Then
                        Exit Sub

                    Else
                        Dim nameResponse As dlgEmpListNameInput.EmplListNameInputResponse = .CurrInputResponse

                        If String.IsNullOrEmpty(nameResponse.CollectionName) Then
                            nameResponse.CollectionName = DEFAULT_COLLECTION_NAME
                        End If
                        If String.IsNullOrEmpty(nameResponse.ListName) Then
                            nameResponse.ListName = DEFAULT_LIST_NAME
                        End If
                        'create new collection or get id for existing collection from the node selected
                        Dim collID As String = Guid.NewGuid.ToString()
                        ' A GUID is always generated, but it is only kept for a new collection. An
                        ' existing collection keeps the id read from its node. A new collection
                        ' gets a unique name and a dtNodes row of id, name, EmployeeListCollection
                        ' object and False.
                        If Not queryForNewCollection Then
                            collID = GetCollectionIDForNode(currNode)
                        Else
                            nameResponse.CollectionName = GetNewCollectionUniqueName(nameResponse.CollectionName)
                            dtNodes.Rows.Add(New Object() {collID, nameResponse.CollectionName, New EmployeeListCollection(collID, nameResponse.CollectionName), False})
                        End If

                        'create new list row in dtLists
                        '-----------------------------------------
                        Dim newListID As String = Guid.NewGuid.ToString()
                        listName = nameResponse.ListName
                        ' The list name is made unique before it is used to build the
                        ' EMPLOYEE_LIST, so the object and the row carry the same name.
                        listName = GetNewListUniqueName(listName)

                        ' The row values are, in order: collection id, list id, name, the
                        ' EMPLOYEE_LIST, its EmployeeList wrapper, its file name and False. This
                        ' order must match the column order of dtLists.
                        Dim empList As New Employee.EMPLOYEE_LIST(listName)
                        'NOTE: watch for key violations/duplicates in table
                        dtLists.Rows.Add(New Object() {collID, newListID, listName, empList, New EmployeeList(collID, newListID, empList), empList.ListFileName, False})
                        '-----------------------------------------

                        'set the list data to the node tags after refreshing node tree.
                        RefreshTree()
                        ' RefreshTree rebuilds the nodes, so the new list node is found again by
                        ' its ids and opened as if it had been double-clicked. The menu item
                        ' remains the sender, which allows the node fallback in
                        ' HandleNodeDoubleClick.
                        Dim nextNode As TreeNode = GetListNodeFromListID(collID, newListID)
                        If Not nextNode Is Nothing Then
                            HandleNodeDoubleClick(sender, e, nextNode)
                        End If

                    End If
                End With

            Catch ex As Exception

            End Try

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsbNewEmployeeList_DropDownOpening(sender As Object, e As EventArgs) Handles tsbNewEmployeeList.DropDownOpening, csmiNewEmployeeList.DropDownOpening
        Try
            ' Rebuilt on every opening, so the dropdown lists the collections that exist at that
            ' moment.
            UpdateAddNewEmployeeListToCollectionDropdown()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsbExportEmployees_DropDownOpening(sender As Object, e As EventArgs) Handles tsbExportEmployees.DropDownOpening, tsmExportEmployees.DropDownOpening

        ' Rebuilds the list of target lists on every opening. There is no Try here, so exceptions
        ' from the update are not caught in this handler.
        UpdateCopyMoveEmployeesToListDropdown(sender, e)

    End Sub

    ''' <summary>
    ''' Asks for confirmation first. With checkboxes shown, every checked item is deleted; otherwise
    ''' only the selected node is.
    ''' </summary>
    Private Sub tsbDeleteListOrNode_Click(sender As Object, e As EventArgs) Handles tsbDeleteListOrNode.Click, csmiDeleteListOrNode.Click

        Try
            'delete list/node
            If MsgBox("Are you sure you want to delete the selected items?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Confirm delete") <> MsgBoxResult.Yes Then Exit Sub

            If treeEmp.CheckBoxes = True Then
                'delete checked nodes
                Dim alNodes() As TreeNode = GetAllNodesOfTreeView(treeEmp)
                If alNodes Is Nothing Then Exit Sub

                Dim alCheckedNodes() As TreeNode = Nothing
                Dim p As Integer = 0
                Dim removingActiveNode As Boolean = False
                For Each aNode As TreeNode In alNodes

                    ' First pass: an employee list is deleted when it is checked or selected and
                    ' IsListEditable allows it. Its dtLists row is removed now, and its node is
                    ' queued for detaching later.
                    If aNode.Checked OrElse aNode.IsSelected Then
                        'if node is checked and it's an employee list, delete it from dtLists 
                        If IsNodeAnEmployeeList(aNode) AndAlso IsListEditable(aNode) Then
                            If CurrActiveEmployeeListNode IsNot Nothing AndAlso Not removingActiveNode Then
                                ' Once removingActiveNode becomes True it stays True; the guard
                                ' stops later nodes from resetting it.
                                removingActiveNode = aNode Is CurrActiveEmployeeListNode
                            End If

                            Dim dr As DataRow = CType(aNode.Tag, DataRow)
                            If dr IsNot Nothing AndAlso dr.Table Is dtLists Then
                                Try
                                    dtLists.Rows.Remove(dr)
                                Catch ex As Exception
                                End Try
                            End If

                            ' The queue grows by one slot per node; p is the next free index.
                            ReDim Preserve alCheckedNodes(p)
                            alCheckedNodes(p) = aNode
                            p += 1
                        End If

                    End If
                Next

                'if node is checked and it's a Collection and it's not the root node, 
                'remove its datarow from dtNodes
                For Each aNode As TreeNode In alNodes

                    ' Second pass: collections are deleted only when checked, not merely selected,
                    ' and the root node is never deleted.
                    If aNode.Checked AndAlso IsNodeACollection(aNode) AndAlso Not IsNodeRootNode(aNode) Then

                        If CurrActiveEmployeeListNode IsNot Nothing AndAlso Not removingActiveNode Then
                            ' Deleting the collection that contains the active list also counts as
                            ' removing the active node.
                            removingActiveNode = aNode Is CurrActiveEmployeeListNode.Parent
                        End If

                        Dim dr As DataRow = CType(aNode.Tag, DataRow)
                        If dr IsNot Nothing AndAlso dr.Table Is dtNodes Then
                            Try
                                dtNodes.Rows.Remove(dr)
                            Catch ex As Exception
                            End Try
                        End If

                        ReDim Preserve alCheckedNodes(p)
                        alCheckedNodes(p) = aNode
                        p += 1
                    End If
                Next

                ' Nodes are detached only after both passes, so the node array is not changed
                ' while the passes walk it. alCheckedNodes stays Nothing when nothing qualified.
                If alCheckedNodes IsNot Nothing Then
                    For Each aNode As TreeNode In alCheckedNodes
                        Try
                            aNode.Remove()
                        Catch ex As Exception
                        End Try
                    Next
                End If
                ' The grid is cleared only when the active list, or its collection, was deleted.
                If removingActiveNode Then
                    ClearGridAndEmployeeSet(sender, e)
                End If

            Else
                'delete selected node
                Dim selNode As TreeNode = treeEmp.SelectedNode
                If selNode Is Nothing Then Exit Sub
                ' Without checkboxes, the root node is never deleted.
                If IsNodeRootNode(selNode) AndAlso IsNodeRootNode(selNode) Then Exit Sub
                Dim removingActiveNode As Boolean = False

                If Not CurrActiveEmployeeListNode Is Nothing Then
                    ' A selected collection counts as active when it is the parent of the active
                    ' list; a selected list counts as active when it is the active node itself.
                    If IsNodeACollection(selNode) Then
                        removingActiveNode = selNode Is CurrActiveEmployeeListNode.Parent
                    Else
                        removingActiveNode = selNode Is CurrActiveEmployeeListNode
                    End If
                End If
                Try
                    ' This path has no IsListEditable check. The DataRow in the Tag is removed
                    ' from whichever table matches the node kind, and then the node and its
                    ' children leave the tree.
                    Dim selNodeDR As DataRow = CType(selNode.Tag, DataRow)

                    If IsNodeACollection(selNode) Then
                        dtNodes.Rows.Remove(selNodeDR)

                    ElseIf IsNodeAnEmployeeList(selNode) Then
                        dtLists.Rows.Remove(selNodeDR)

                    End If
                    selNode.Remove()
                    If removingActiveNode Then
                        ClearGridAndEmployeeSet(sender, e)
                    End If

                Catch ex As Exception
                End Try

            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub tsmiExportToSearchGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiExportToSearchGrid.Click, csmiExportToSearchGrid.Click
        Try
            ' The toolbar item exports the selected employees, and the context item exports the
            ' current one.
            If sender Is tsmiExportToSearchGrid Then
                'exports selected employees to grid.
                ExportToSearchGrid(sender, e)

            Else
                ExportCurrentToSearchGrid(sender, e)

            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsmiImportSelectedFromSearchGrid_Click(sender As Object, e As EventArgs) Handles tsmiImportSelectedFromSearchGrid.Click
        Try
            ' Importing needs a target list, so it stops with a status message when no list node
            ' is active.
            If Me.CurrActiveEmployeeListNode Is Nothing Then
                DisplayStatus("Please select a list to add to")
                Exit Sub
            End If

            'imports selected employees in grid to selected list
            ImportSelectedEmployeesFromGrid(sender, e)

        Catch ex As Exception

        End Try

    End Sub

    Private Sub tsmImportEmployees_Click(sender As Object, e As EventArgs) Handles tsmImportEmployees.Click

        ' Like the search import, this stops without an active list and updates the status text
        ' before the import starts.
        If Me.CurrActiveEmployeeListNode Is Nothing Then
            DisplayStatus("Please select a list to add to")
            Exit Sub
        End If

        DisplayStatus("Invoking Grid-Import. Please wait...")
        ' Pumps pending messages so the status text is painted before
        ' ImportEmployeesFromGridImport runs.
        System.Windows.Forms.Application.DoEvents()
        ImportEmployeesFromGridImport(sender, e)

    End Sub


End Class
