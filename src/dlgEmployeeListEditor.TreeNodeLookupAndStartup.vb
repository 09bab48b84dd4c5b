' Node tags in the employee-list tree hold DataRows from one of two tables: dtNodes rows stand for
' collections and dtLists rows for lists. The helpers here read columns such as name, nodeid,
' listid, listfilename, listentry and emplistobj from those rows. They return an empty or default
' value when the node is the wrong kind, its row is detached, or the read throws. Lookups find a
' collection node by ID, then a list beneath it by ID or name, or any list by trimmed name. The
' constructor runs PerformStartupChores, which sets up the status strip, toolbar icons and grid
' folder, then loads data and fills the tree before marking the editor loaded.
#Region "Imports"

Imports System.Collections.ObjectModel
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports System.Collections.Generic
Imports TELTANORSystem.TELTANORNetDatabases
Imports System.ComponentModel

#End Region

Partial Public Class dlgEmployeeListEditor
    Inherits System.Windows.Forms.Form

#Region "Module Level and Global Variable Declarations"

    ''' <summary>
    ''' Bound to this form at construction; PerformStartupChores configures its strips and
    ''' DisplayStatus sends this form's own messages through it.
    ''' </summary>
    Private SSManager As New TELTANORStatusStripManager(Me)


    Private ReadOnly DS As New DataSet("dslists")
    Private ReadOnly dtNodes As New DataTable("dtnodes")
    Private ReadOnly dtLists As New DataTable("dtlists")
    Private dtListsBU As New DataTable("dtlistsbu")

    Private ReadOnly dtEmployees As New DataTable("dtemployees")

    ''' <summary>
    ''' Holds the main form's status text as it stood when this editor opened, captured before
    ''' PerformStartupChores clears that status.
    ''' </summary>
    Private mainFormStatus As String = String.Empty



    ' user list/collection objects
    Private _currEmployeeListRetrievedDictionary As New Dictionary(Of String, Boolean)

    Private _currCollectionsListMappingInfo As CollectionListMappingObject = CollectionListMappingObject.MappingInfo


    'changes to catch user list/collection manipulation
    Private dtInvalidDiSSN As New DataTable
    Private dtInaccessible As New DataTable


#End Region

#Region "Constructor"

    ''' <summary>
    ''' InitializeComponent must run first because the startup chores set properties on the
    ''' designer-created controls. Any exception from startup is discarded, so the form is still
    ''' constructed even if loading failed part-way.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Try
            PerformStartupChores()
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Custom Methods and Functions"

    ''' <summary>
    ''' A list counts as on file when ListFileName is neither Nothing nor "".
    ''' </summary>
    Private Function IsEmpListOnFile(ByVal empList As Employee.EMPLOYEE_LIST) As Boolean
        Return Not String.IsNullOrEmpty(empList.ListFileName)
    End Function

    ''' <summary>
    ''' Node overload reads the isonfile column. It returns False for nodes that are not employee
    ''' lists, for detached rows, and for any read that throws, such as a Tag that is not a DataRow
    ''' or a DBNull value that CBool cannot convert.
    ''' </summary>
    Private Function IsEmpListOnFile(ByVal theNode As TreeNode) As Boolean
        Dim onFile As Boolean = False
        If Not IsNodeAnEmployeeList(theNode) Then Return onFile

        Try
            Dim _data As DataRow = TryCast(theNode.Tag, DataRow)
            If _data.RowState = DataRowState.Detached Then Exit Try
            onFile = CBool(_data.Item("isonfile"))
        Catch ex As Exception

        End Try

        Return onFile
    End Function

    ''' <summary>
    ''' A Nothing string means no stored setting: the default colour is written back to the setting
    ''' as its ColorConverter text and applied to the tree. Otherwise the string is parsed by
    ''' ColorConverter, so it accepts the forms that converter reads, such as a colour name or "R,
    ''' G, B". A string it cannot parse throws, and the tree keeps its current colour.
    ''' </summary>
    Private Sub LoadEmpListTreeBackColor(ByVal confStr As String)
        Try
            If confStr Is Nothing Then
                SettingsEmpListTreeBackColor = New ColorConverter().ConvertToString(_DefaultEmpListTreeBackColor)
                treeEmp.BackColor = _DefaultEmpListTreeBackColor
            Else
                treeEmp.BackColor = CType(New ColorConverter().ConvertFromString(confStr), Color)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same scheme as the back colour, applied to the tree's text colour and its own setting.
    ''' </summary>
    Private Sub LoadEmpListTreeForeColor(ByVal confStr As String)
        Try
            If confStr Is Nothing Then
                SettingsEmpListTreeForeColor = New ColorConverter().ConvertToString(_DefaultEmpListTreeForeColor)
                treeEmp.ForeColor = _DefaultEmpListTreeForeColor
            Else
                treeEmp.ForeColor = CType(New ColorConverter().ConvertFromString(confStr), Color)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Collects the Tag of each grid row, skipping rows with no Tag. The result is Nothing, not an
    ''' empty array, when the grid has no rows or no row is tagged. For example, with three rows
    ''' tagged on rows 1 and 3, the result is a two-element array. If a Tag is not an EMP_DATA, the
    ''' cast throws and the items gathered before that row are returned.
    ''' </summary>
    Private Function GetEmployeesInGrid() As Employee.EMP_DATA()
        Dim data() As Employee.EMP_DATA = Nothing

        Dim currEmp As Employee.EMP_DATA


        Try

            With grdResults
                If .Rows.Count > 0 Then
                    Dim i As Integer = 0
                    For Each row As DataGridViewRow In .Rows
                        Dim t = row.Tag
                        If t Is Nothing Then Continue For
                        currEmp = CType(t, Employee.EMP_DATA)
                        ' The array grows by one slot per tagged row, so its length always equals
                        ' the count i after the increment.
                        ReDim Preserve data(i)
                        data(i) = currEmp
                        i += 1
                    Next
                End If
            End With

        Catch ex As Exception

        End Try

        Return data
    End Function
    ''' <summary>
    ''' The node's table decides which argument is used: collectionName for dtNodes rows and
    ''' listName for dtLists rows; the other argument is ignored. Node text, the row's name column
    ''' and the stored object are all changed, so later reads through the lookup helpers see the new
    ''' name.
    ''' </summary>
    Private Sub UpdateTreeNode(theNode As TreeNode, ByVal collectionName As String, ByVal listName As String)
        Try
            If theNode Is Nothing Then Exit Sub
            Dim _data As DataRow = TryCast(theNode.Tag, DataRow)
            If _data Is Nothing Then Exit Sub
            Dim listObj As EmployeeList
            ' Reference comparison against the form's own tables, so a row from any other table is
            ' left unchanged and only the highlight refresh runs.
            If _data.Table Is dtNodes Then
                theNode.Text = collectionName
                _data.Item("name") = collectionName
                Dim collectionObj As EmployeeListCollection = CType(_data.Item("emplistcollectionobj"), EmployeeListCollection)

                collectionObj.Name = collectionName

            ElseIf _data.Table Is dtLists Then
                theNode.Text = listName
                _data.Item("name") = listName
                Dim list As Employee.EMPLOYEE_LIST = CType(_data.Item("listentry"), Employee.EMPLOYEE_LIST)
                list.Description = listName
                ' Storing the edited entry back into the row keeps listentry current even if
                ' EMPLOYEE_LIST is a value type, whose unboxed copy would otherwise be discarded.
                _data.Item("listentry") = list
                listObj = CType(_data.Item("emplistobj"), EmployeeList)
                ' The EmployeeList object keeps its own ListEntry, so its description is renamed
                ' separately to stay in step with the row.
                listObj.ListEntry.Description = listName
            End If

            ' if the node in question is active then update active node string
            ' this will also update for collections, since both the collection's
            ' text and the active list info is being renamed
            HighlightCurrentlyActiveEmployeeList()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Works for collection and list nodes alike, since rows of both tables carry a name column. It
    ''' returns "" for a Nothing node, a Tag that is not a DataRow, a detached row, or a DBNull
    ''' name, which CStr cannot convert.
    ''' </summary>
    Private Function GetCollectionOrListNameForNode(ByVal theNode As TreeNode) As String
        Dim nodeName As String = String.Empty

        Try
            If theNode Is Nothing Then Return nodeName


            Dim _data As DataRow = TryCast(theNode.Tag, DataRow)
            If _data Is Nothing Then Exit Try
            If _data.RowState = DataRowState.Detached Then Exit Try
            nodeName = CStr(_data.Item("name"))
        Catch ex As Exception

        End Try

        Return nodeName
    End Function

    ''' <summary>
    ''' Reads nodeid from collection rows and returns "" for any node that IsNodeACollection
    ''' rejects. Unlike the list readers, it does not check for a detached row; a failed read also
    ''' yields "".
    ''' </summary>
    Private Function GetCollectionIDForNode(ByVal theNode As TreeNode) As String
        'SORRY FOLKS - CRAPPY back door way to store database ID
        Dim collectionID As String = String.Empty
        If Not IsNodeACollection(theNode) Then Return collectionID

        Try
            Dim _data As DataRow = TryCast(theNode.Tag, DataRow)
            collectionID = CStr(_data.Item("nodeid"))
        Catch ex As Exception

        End Try

        Return collectionID
    End Function
    ''' <summary>
    ''' Returns the listfilename column for list nodes, and "" for other nodes, detached rows or a
    ''' failed read.
    ''' </summary>
    Private Function GetListFileNameForNode(theNode As TreeNode) As String
        'SORRY FOLKS - CRAPPY back door way to store file name
        Dim listFilename As String = String.Empty
        If Not IsNodeAnEmployeeList(theNode) Then Return listFilename

        Try
            Dim _data As DataRow = TryCast(theNode.Tag, DataRow)
            If _data.RowState = DataRowState.Detached Then Exit Try
            listFilename = CStr(_data.Item("listfilename"))
        Catch ex As Exception

        End Try

        Return listFilename
    End Function
    ''' <summary>
    ''' Returns the listid column as a string. The ID lookups below compare against it with plain
    ''' string equality.
    ''' </summary>
    Private Function GetListIDForNode(theNode As TreeNode) As String
        'SORRY FOLKS - CRAPPY back door way to store database ID
        Dim listID As String = String.Empty
        If Not IsNodeAnEmployeeList(theNode) Then Return listID

        Try
            Dim _data As DataRow = TryCast(theNode.Tag, DataRow)
            If _data.RowState = DataRowState.Detached Then Exit Try
            listID = CStr(_data.Item("listid"))
        Catch ex As Exception

        End Try

        Return listID

    End Function

    ''' <summary>
    ''' Falls back to a newly created EMPLOYEE_LIST instead of Nothing, so callers get a default
    ''' value when the node is not a list, its row is detached, or the cast fails.
    ''' </summary>
    Private Function GetEmployeeListStructureForListNode(theNode As TreeNode) As Employee.EMPLOYEE_LIST
        'SORRY FOLKS - CRAPPY back door way to store employee list structure
        Dim listStruct As New Employee.EMPLOYEE_LIST
        If Not IsNodeAnEmployeeList(theNode) Then Return listStruct

        Try
            Dim _data As DataRow = TryCast(theNode.Tag, DataRow)
            If _data.RowState = DataRowState.Detached Then Exit Try
            listStruct = CType(_data.Item("listentry"), Employee.EMPLOYEE_LIST)

        Catch ex As Exception

        End Try

        Return listStruct
    End Function

    ''' <summary>
    ''' A list is editable only when its emplistobj is an EmployeeList whose IsListInNewFormat is
    ''' True. TryCast turns a value of any other type into False rather than an exception.
    ''' </summary>
    Private Function IsListEditable(theNode As TreeNode) As Boolean
        Dim editable As Boolean = False
        If Not IsNodeAnEmployeeList(theNode) Then Return editable

        Try
            Dim _data As DataRow = TryCast(theNode.Tag, DataRow)
            If _data.RowState = DataRowState.Detached Then Exit Try
            Dim list As EmployeeList = TryCast(_data.Item("emplistobj"), EmployeeList)
            If Not list Is Nothing Then
                editable = list.IsListInNewFormat
            End If
        Catch ex As Exception

        End Try

        Return editable
    End Function

    ''' <summary>
    ''' Linear scan over every node returned for the tree; the first node whose collection ID equals
    ''' colID wins. Non-collection nodes report "" from GetCollectionIDForNode. Nothing is returned
    ''' when no node matches or the node array is Nothing.
    ''' </summary>
    Private Function GetCollectionNodeFromColID(ByVal colID As String) As TreeNode
        Dim theNode As TreeNode = Nothing
        Try
            Dim allNodes() As TreeNode = GetAllNodesOfTreeView(treeEmp)
            If allNodes Is Nothing Then Return theNode
            For Each child As TreeNode In allNodes
                If GetCollectionIDForNode(child) = colID Then
                    theNode = child
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

        Return theNode

    End Function

    ''' <summary>
    ''' Two-stage lookup: the collection node is found by colID first, and only its direct children
    ''' are searched. A child matches only if it is a list node, its parent reports colID, and its
    ''' listid equals listID.
    ''' </summary>
    Private Function GetListNodeFromListID(ByVal colID As String, ByVal listID As String) As TreeNode
        Dim theNode As TreeNode = Nothing
        Try
            Dim colNode As TreeNode = GetCollectionNodeFromColID(colID)
            If colNode Is Nothing Then Return theNode

            Dim nodeCollection As TreeNodeCollection = colNode.Nodes
            Dim nodeArray() As TreeNode = Nothing
            If Not nodeCollection Is Nothing Then
                If nodeCollection.Count > 0 Then
                    ' ReDim takes the upper bound, so for 4 children the array is sized
                    ' nodeArray(3), which holds exactly 4 nodes for CopyTo.
                    ReDim nodeArray(nodeCollection.Count - 1)
                    nodeCollection.CopyTo(nodeArray, 0)
                End If
            End If
            If nodeArray Is Nothing Then Return theNode
            For Each child As TreeNode In nodeArray
                If IsNodeAnEmployeeList(child) AndAlso
                GetCollectionIDForNode(child.Parent) = colID AndAlso
                GetListIDForNode(child) = listID Then
                    theNode = child
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

        Return theNode

    End Function
    ''' <summary>
    ''' The collection ID comes from the list node's parent. Any exception, such as one from a
    ''' Nothing listNode, leaves the result as "".
    ''' </summary>
    Private Function GetCollectionIDFromListNode(listNode As TreeNode) As String
        Dim colID As String = String.Empty
        Try
            colID = GetCollectionIDForNode(listNode.Parent)
        Catch ex As Exception

        End Try

        Return colID

    End Function
    ''' <summary>
    ''' Name-based variant of the ID lookup inside one collection. It does not require the child to
    ''' be a list node, and the name comparison is exact, without trimming.
    ''' </summary>
    Private Function GetListNodeFromName(ByVal colID As String, ByVal listName As String) As TreeNode
        Dim theNode As TreeNode = Nothing
        Try
            Dim colNode As TreeNode = GetCollectionNodeFromColID(colID)
            If colNode Is Nothing Then Return theNode

            Dim nodeCollection As TreeNodeCollection = colNode.Nodes
            Dim nodeArray() As TreeNode = Nothing
            If Not nodeCollection Is Nothing Then
                If nodeCollection.Count > 0 Then
                    ReDim nodeArray(nodeCollection.Count - 1)
                    nodeCollection.CopyTo(nodeArray, 0)
                End If
            End If
            If nodeArray Is Nothing Then Return theNode
            For Each child As TreeNode In nodeArray
                If GetCollectionIDForNode(child.Parent) = colID AndAlso
                GetCollectionOrListNameForNode(child) = listName Then
                    theNode = child
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try

        Return theNode

    End Function
    ''' <summary>
    ''' Searches list nodes across all collections, trimming both sides. For example, " Payroll "
    ''' matches a list named "Payroll". When names repeat in different collections, the first node
    ''' in the order GetAllEmployeeListNodes returns is chosen.
    ''' </summary>
    Private Function GetListNodeFromName(listName As String) As TreeNode
        Dim theNode As TreeNode = Nothing
        Try
            listName = Trim(listName)
            Dim empListNodeArr() As TreeNode = GetAllEmployeeListNodes()
            If empListNodeArr Is Nothing Then Exit Try
            For Each child As TreeNode In empListNodeArr

                If Trim(GetCollectionOrListNameForNode(child)) = listName Then
                    theNode = child
                    Exit For
                End If
            Next
        Catch ex As Exception

        End Try
        Return theNode

    End Function

#End Region

#Region "Form Event Handlers"


    ''' <summary>
    ''' Steps run in sequence inside one Try, so a throw at any step skips all later ones.
    ''' WasEditorLoaded becomes True only when every step completes. The main form's status is saved
    ''' before it is cleared at the end.
    ''' </summary>
    Private Sub PerformStartupChores()
        Try
            With SSManager
                .SetUpStatusStrips(
                    True,
                    True,
                    True,
                    False,
                    True,
                    False,
                    True,
                    True,
                    True,
                    TELTANORStatusStripMode.DisplayMessagesUsingStatusBar,
                    DATA_FORM_MODE.BROWSE_MODE
                )
            End With

            SetupToolbarAndMenus()
            ChangeDatePickerStyle(Me, TELTANORDatePickerStyle.TELTANORDateUIStyle)
            ' The folder path is built by appending \temp\ with a trailing backslash to the user
            ' data path.
            grdResults.FileSaveLocation = TELTANORPathDataQCCUser & "\temp\"

            mainFormStatus = EntryPoint._mainForm.GetStatusMessage()


            ' The data set is initialised, then the employee lists are loaded, then the tree is
            ' rebuilt.
            InitDataSet()
            RefreshEmployeeLists()
            RefreshTree()

            EntryPoint._mainForm.DisplayStatus(String.Empty)
            WasEditorLoaded = True

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Resets the editor by clearing the grid and employee set, reloading lists and collections,
    ''' rebuilding the tree, dropping the active list node and blanking both the editor's and the
    ''' main form's status. The add-to-grid check box is resynced to the main form's cumulative
    ''' search mode.
    ''' </summary>
    Private Sub ClearForm(sender As Object, e As EventArgs)
        Try
            ClearGridAndEmployeeSet(sender, e)
            chkAddToGrid.Checked = EntryPoint._mainForm.IsCumulativeSearchMode
            RefreshEmployeeLists()
            RefreshEmployeeCollections(False)
            RefreshTree()
            CurrActiveEmployeeListNode = Nothing
            DisplayStatus(String.Empty)
            EntryPoint._mainForm.DisplayStatus(String.Empty)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Has no Try of its own, so a failure here reaches ClearForm's Catch and skips the reload
    ''' steps that follow it.
    ''' </summary>
    Private Sub ClearGridAndEmployeeSet(sender As Object, e As EventArgs)

        grdResults.ClearGrid()
        CurrEmployeeSet = Nothing
    End Sub

    ''' <summary>
    ''' Writes to this editor's status strip through SSManager, not to the main form, which is
    ''' updated through EntryPoint._mainForm.DisplayStatus instead.
    ''' </summary>
    Private Sub DisplayStatus(msg As String)
        Try
            SSManager.setStatusMessage(msg)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Tooltips show each command's keyboard shortcut in brackets, and toolbar buttons share icon
    ''' keys with their matching menu items. The method has no Try, so a failing icon lookup ends
    ''' PerformStartupChores before the data is loaded.
    ''' </summary>
    Private Sub SetupToolbarAndMenus()

        tsbDeletePreset.ToolTipText = "Delete Selected Employee List [Ctrl + F8]"
        tsbDeletePreset.Image = GetTELTANORIcon("icoDELETE24").ToBitmap()
        tsbDeleteAllPresets.ToolTipText = "Delete All Employee Lists [Ctrl + Shift + F8]"
        tsbDeleteAllPresets.Image = GetTELTANORIcon("icoDELETEALL24").ToBitmap()
        tsbClearScreen.ToolTipText = "Reset all unsaved changes - [Ctrl+F1]"
        tsbClearScreen.Image = GetTELTANORIcon("icoREFRESH24").ToBitmap()
        tsbSave.ToolTipText = "Save and Stay [F9]"
        tsbSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap()
        tsbClose.ToolTipText = "Close [F12]"
        tsbClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap()

        tsbSaveClose.ToolTipText = "Save and Close [Ctrl + F9]"
        tsbSaveClose.Image = GetTELTANORIcon("icoFOLDERCLOSEDANDDISK24").ToBitmap()
        tsbPrintForm.ToolTipText = "Print this Form [F11]"
        tsbPrintForm.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tsbGridOutput.ToolTipText = "Grid Output - [Shift+F11]"
        tsbGridOutput.Image = GetTELTANORIcon("icoTABLE24").ToBitmap()

        tsmDeletePreset.Image = GetTELTANORIcon("icoDELETE24").ToBitmap()
        tsmDeleteAllPresets.Image = GetTELTANORIcon("icoDELETEALL24").ToBitmap()
        tsmClearScreen.Image = GetTELTANORIcon("icoREFRESH24").ToBitmap()
        tsmSave.Image = GetTELTANORIcon("icoDISJ24").ToBitmap()
        tsmSaveClose.Image = GetTELTANORIcon("icoFOLDERCLOSEDANDDISK24").ToBitmap()
        tsmPrint.Image = GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap()
        tsmGridOutput.Image = GetTELTANORIcon("icoTABLE24").ToBitmap()
        tsmClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap()

        'treview edit changes
        tsbNewEmployeeList.Image = GetTELTANORIcon("icoEXPANDBRANCHES24").ToBitmap()
        tsbDeleteListOrNode.Image = GetTELTANORIcon("icoDELETE24").ToBitmap()
        tsbRemoveEmployee.Image = GetTELTANORIcon("icoKILLUSER24").ToBitmap()
        tsmRemoveEmployee.Image = GetTELTANORIcon("icoKILLUSER24").ToBitmap()
        tsbEditLists.Image = GetTELTANORIcon("icoUP24").ToBitmap()
        tsbEditEmployees.Image = GetTELTANORIcon("icoUP24").ToBitmap()
        tsmEditEmployees.Image = GetTELTANORIcon("icoUP24").ToBitmap()
        tsbSelectEmployees.Image = GetTELTANORIcon("icoQSSPERRPTSELECTOR24").ToBitmap()
        tsbExportEmployees.Image = GetTELTANORIcon("icoQSSPERDOWNLOADER24").ToBitmap()
        tsmExportEmployees.Image = GetTELTANORIcon("icoQSSPERDOWNLOADER24").ToBitmap()
        tsbImportEmployees.Image = GetTELTANORIcon("user_add24_h").ToBitmap()
        tsbOrganizeLists.Image = GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap()

        tsmiCopyEmployeesTo.Image = GetTELTANORIcon("icoCOPY24").ToBitmap()
        csmiCopyEmployeesTo.Image = GetTELTANORIcon("icoCOPY24").ToBitmap()
        tsmiCopySelectedLists.Image = GetTELTANORIcon("icoCOPY24").ToBitmap()
        csmiCopySelectedLists.Image = GetTELTANORIcon("icoCOPY24").ToBitmap()
        tsmiMoveEmployeesTo.Image = GetTELTANORIcon("icoCUT24").ToBitmap()
        csmiMoveEmployeesTo.Image = GetTELTANORIcon("icoCUT24").ToBitmap()
        tsmiMoveSelectedLists.Image = GetTELTANORIcon("icoCUT24").ToBitmap()
        tsmiAddListIn.Image = GetTELTANORIcon("icoCOPYADD24").ToBitmap()
        tsmiAddListInNew.Image = GetTELTANORIcon("icoCOPYALL24").ToBitmap()
        tsmiImportAllFromSearchGrid.Image = GetTELTANORIcon("icoCOLUMNS24").ToBitmap()
        tsmiImportSelectedFromSearchGrid.Image = GetTELTANORIcon("icoQSSSTUDENTINFO24").ToBitmap()
        tsmiExportToSearchGrid.Image = GetTELTANORIcon("icoRETURN_SELECTED_24").ToBitmap()
        csmiExportToSearchGrid.Image = GetTELTANORIcon("icoRETURN_SELECTED_24").ToBitmap()
        tsmiSelectAllEmployees.Image = GetTELTANORIcon("icoCHECK24").ToBitmap()
        tsmiSelectNoEmployees.Image = GetTELTANORIcon("icoUNCHECK24").ToBitmap()
        tsmiInvertEmployeeSelection.Image = GetTELTANORIcon("icoQSSSTUDENTINFO16").ToBitmap()

        'context menu edit changes
        csmiNewEmployeeList.Image = GetTELTANORIcon("icoEXPANDBRANCHES24").ToBitmap()
        csmiAddListIn.Image = GetTELTANORIcon("icoCOPYADD24").ToBitmap()
        csmiAddListInNew.Image = GetTELTANORIcon("icoCOPYALL24").ToBitmap()
        csmiDeleteListOrNode.Image = GetTELTANORIcon("icoDELETE24").ToBitmap()
        csmiOrganizeLists.Image = GetTELTANORIcon("icoDOCRIGHTGREEN24").ToBitmap()

        csmEditLists.Image = GetTELTANORIcon("icoUP24").ToBitmap()
        tsbSearchEmployees.Image = GetTELTANORIcon("icoBINOCULR24").ToBitmap()
        tsmImportEmployees.Image = GetTELTANORIcon("icoQUICKADD24").ToBitmap()


    End Sub


#End Region

End Class
