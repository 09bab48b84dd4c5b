Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

Partial Public Class dlgEmployeeListEditor
    Inherits System.Windows.Forms.Form

#Region " Variable Declarations "
#End Region

#Region " Public Class Declarations "
    ''' <summary>
    ''' Serializable container pairing a list of employee list collections with the Dist and User
    ''' values it belongs to, so the whole set can be written by a binary formatter.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeCollectionInfo
        Public Dist As String
        Public User As String
        Public EmployeeListCollections() As EmployeeListCollection
        ''' <summary>
        ''' With no arguments the object is stamped with TELTANORClass.UserDiNo and
        ''' TELTANORClass.UserName as they are at construction time, by delegating to the
        ''' two-argument constructor.
        ''' </summary>
        Public Sub New()
            Me.New(TELTANORClass.UserDiNo, TELTANORClass.UserName)
        End Sub
        Public Sub New(ByVal dist As String, ByVal user As String)
            Me.Dist = dist
            Me.User = user
        End Sub
    End Class

    ''' <summary>
    ''' One named collection holding EmployeeList entries; ToString returns Name so a list box or
    ''' tree that shows the object displays the collection name.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeListCollection
        Public CollectionID As String
        Public Name As String
        Public EmployeeLists() As EmployeeList
        ''' <summary>
        ''' A collection built without arguments gets ROOTNODE_ID as its ID and
        ''' DEFAULT_COLLECTION_NAME as its name.
        ''' </summary>
        Public Sub New()
            Me.New(ROOTNODE_ID, DEFAULT_COLLECTION_NAME)
        End Sub
        Public Sub New(ByVal collectionID As String, ByVal name As String)
            Me.CollectionID = collectionID
            Me.Name = name
        End Sub
        Public Overrides Function ToString() As String
            Return Me.Name
        End Function
    End Class

    ''' <summary>
    ''' Wraps one Employee.EMPLOYEE_LIST entry with the ID of the collection it sits in and its own
    ''' list ID; ToString shows the entry's Description.
    ''' </summary>
    <Serializable()> _
    Public Class EmployeeList
        Public CollectionID As String
        Public ListID As String
        Public ListEntry As Employee.EMPLOYEE_LIST
        ''' <summary>
        ''' Every constructor funnels into the four-argument one; this one files the list under
        ''' ROOTNODE_ID with a fresh GUID string as its ID and DEFAULT_LIST_NAME as its name, so two
        ''' default lists never share an ID.
        ''' </summary>
        Public Sub New()
            Me.New(ROOTNODE_ID, Guid.NewGuid().ToString(), New Employee.EMPLOYEE_LIST(DEFAULT_LIST_NAME))
        End Sub
        Public Sub New(ByVal listID As String, ByVal listName As String)
            Me.New(ROOTNODE_ID, listID, New Employee.EMPLOYEE_LIST(listName))
        End Sub
        Public Sub New(ByVal collectionID As String, ByVal listID As String, ByVal listName As String)
            Me.New(collectionID, listID, New Employee.EMPLOYEE_LIST(listName))
        End Sub
        ''' <summary>
        ''' The other constructors build the EMPLOYEE_LIST from a name; this one takes a ready
        ''' entry, so ListFileName and Description come from whatever that entry already holds.
        ''' </summary>
        Public Sub New(ByVal collectionID As String, ByVal listID As String, ByVal listEntry As Employee.EMPLOYEE_LIST)
            Me.CollectionID = collectionID
            Me.ListID = listID
            Me.ListEntry = listEntry
        End Sub
        Public ReadOnly Property ListFileName() As String
            Get
                Return Me.ListEntry.ListFileName
            End Get
        End Property

        ''' <summary>
        ''' A list counts as on file whenever its entry carries a non-empty file name; a null or
        ''' empty name means it has not been stored on file.
        ''' </summary>
        Public ReadOnly Property IsOnFile() As Boolean
            Get
                Return Not String.IsNullOrEmpty(Me.ListFileName)
            End Get
        End Property

        ''' <summary>
        ''' Lists not on file always report the new format; lists on file report it only when the
        ''' file name starts with an asterisk, so "*ABC" gives True and "ABC" gives False.
        ''' </summary>
        Public ReadOnly Property IsListInNewFormat() As Boolean
            Get
                If Not Me.IsOnFile Then Return True
                Dim containsGuid As Boolean = False
                Try
                    Dim fileName As String = Me.ListFileName
                    If Not String.IsNullOrEmpty(fileName) Then
                        ' The file name is known to be non-empty here, so taking its first
                        ' character cannot run past the end.
                        containsGuid = fileName.Substring(0, 1) = "*"
                    End If
                Catch ex As Exception

                End Try
                Return containsGuid
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Me.ListEntry.Description
        End Function

    End Class

    ''' <summary>
    ''' Keeps one shared mapping object holding two DataTables, collections and employee list
    ''' memberships, that is saved to and loaded from a per-user file with a binary formatter.
    ''' </summary>
    <Serializable()> _
    Public Class CollectionListMappingObject
        ''' <summary>
        ''' The instance every caller reads through MappingInfo; LoadSavedData replaces it, and
        ''' Serialize always writes this object, never a caller-supplied one.
        ''' </summary>
        Private Shared _SingletonInstance As New CollectionListMappingObject
        ''' <summary>
        ''' Shared members are not serialized by the binary formatter, so only the two DataTable
        ''' fields below travel to and from the file.
        ''' </summary>
        Private Shared BFormatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter
        ''' <summary>
        ''' Both Serialize and Deserialize rebuild this folder from
        ''' TELTANORGlobal.TELTANORPathDataQCCUser before use, so the value set here only lasts
        ''' until the first save or load.
        ''' </summary>
        Private Shared SerializationFolder As String = TELTANORGlobal.TELTANORPathDataQCCUser + "\Data\"
        Private Shared ReadOnly SaveName As String = "EmployeeListCollectionMap"

        ''' <summary>
        ''' Columns are added in the constructor; an object read back from file skips the
        ''' constructor and takes its tables, schema included, from the stream.
        ''' </summary>
        Private _collectionsDataTable As New DataTable
        Private _employeeListsDataTable As New DataTable

        ''' <summary>
        ''' Writes the shared instance to "EmployeeListCollectionMap.elm" in the user's data folder,
        ''' replacing any earlier file, and then encrypts it with the file system's encryption;
        ''' every error is swallowed, so callers get no signal of failure.
        ''' </summary>
        Public Shared Sub Serialize()
            Dim SerializationFilePath As String = Nothing
            Dim SerializationFile As IO.FileStream = Nothing
            'Serialize the data into binary form

            'set the data path just in case it has changed since we were loaded
            Try
                SerializationFolder = TELTANORGlobal.TELTANORPathDataQCCUser + "\Data\"

                'create output file
                SerializationFilePath = SerializationFolder + SaveName + ".elm"
                ' File.Create truncates an existing file, so a save that fails part-way leaves a
                ' cut-short or empty file behind rather than the previous map.
                SerializationFile = IO.File.Create(SerializationFilePath)
            Catch ex As Exception

            End Try

            Try
                ' MappingInfo is the shared singleton, so whatever LoadSavedData last installed,
                ' or the startup instance, is what gets written.
                BFormatter.Serialize(SerializationFile, MappingInfo)
            Catch ex As Exception

                'handle any unexpected error
            Finally
                'make sure that the file is encrypted; it is closed first, as Encrypt needs it not in use
                Try
                    ' The stream must be closed before File.Encrypt runs because encryption needs
                    ' exclusive access to the file; both steps share one Try so a failed close
                    ' also skips encryption.
                    If SerializationFile IsNot Nothing Then SerializationFile.Close()
                    IO.File.Encrypt(SerializationFilePath)
                Catch ex As Exception

                End Try
            End Try

        End Sub

        ''' <summary>
        ''' Reads the map back from the per-user file; callers should pass the result to
        ''' LoadSavedData, which ignores Nothing and keeps the current instance.
        ''' </summary>
        Public Shared Function Deserialize() As CollectionListMappingObject
            'Deserialize data from binary form

            'set the data path just in case it has changed since we were loaded
            SerializationFolder = TELTANORGlobal.TELTANORPathDataQCCUser + "\Data\"
            Dim SerializationFilePath As String = SerializationFolder + SaveName + ".elm"
            Dim SerializationFile As IO.FileStream = Nothing
            Dim _ListInfo As CollectionListMappingObject = Nothing

            'if the file does not exist then assume this is the first time the program is being run
            'for this user and do not attempt to open it
            If IO.File.Exists(SerializationFilePath) = True Then
                ' A file that exists but cannot be opened yields a fresh, empty mapping object
                ' rather than Nothing, so in that case LoadSavedData does replace the current
                ' instance with empty tables.
                Try
                    'attempt to open file
                    SerializationFile = New IO.FileStream(SerializationFilePath, IO.FileMode.Open)
                Catch ex As Exception
                    'return a new object if it fails
                    Return New CollectionListMappingObject
                End Try

                Try
                    ' A file that opens but does not deserialize into this type yields Nothing,
                    ' and the stream is still closed by the Finally block.
                    _ListInfo = CType(BFormatter.Deserialize(SerializationFile), CollectionListMappingObject)
                Catch ex As Exception
                    _ListInfo = Nothing
                Finally
                    SerializationFile.Close()
                End Try
            Else
                ' No file yet is treated as a first run for this user; returning Nothing leaves
                ' the shared instance as it is.
                _ListInfo = Nothing
            End If

            Return _ListInfo
        End Function

        ''' <summary>
        ''' Null input is ignored on purpose, so a missing or unreadable file never wipes the
        ''' mapping already in memory.
        ''' </summary>
        Public Shared Sub LoadSavedData(ByVal data As CollectionListMappingObject)
            If data IsNot Nothing Then
                _SingletonInstance = data
            End If
        End Sub

        ''' <summary>
        ''' Defines the schemas: collections are keyed by "nodeid" with a "name" and an "isonfile"
        ''' flag, and list memberships pair a collection "nodeid" with a "listid".
        ''' </summary>
        Public Sub New()
            Try
                With Me.CollectionsDataTable
                    .Columns.Add("nodeid", GetType(String))
                    .Columns.Add("name", GetType(String))
                    .Columns.Add("isonfile", GetType(Boolean))
                End With

                With Me.EmployeeListsDataTable
                    .Columns.Add("nodeid", GetType(String))
                    .Columns.Add("listid", GetType(String))
                End With
            Catch ex As Exception

            End Try
        End Sub

        Public Property CollectionsDataTable() As DataTable
            Get
                Return _collectionsDataTable
            End Get
            Set(ByVal value As DataTable)
                _collectionsDataTable = value
            End Set
        End Property

        Public Property EmployeeListsDataTable() As DataTable
            Get
                Return _employeeListsDataTable
            End Get
            Set(ByVal value As DataTable)
                _employeeListsDataTable = value
            End Set
        End Property

        ''' <summary>
        ''' Read-only shared accessor; the only way to swap the instance it returns is
        ''' LoadSavedData.
        ''' </summary>
        Public Shared ReadOnly Property MappingInfo() As CollectionListMappingObject
            Get
                Return _SingletonInstance
            End Get
        End Property

    End Class

#End Region

#Region " Form Event Handlers "

    ''' <summary>
    ''' Moves every checked employee in the grid from the list now open to the list whose tree node
    ''' is stored in the menu item's Tag, then clears the grid and reopens the active list so the
    ''' moved rows vanish.
    ''' </summary>
    Private Sub HandleMoveSelectedEmployeesToList(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim tsmi As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
            If tsmi Is Nothing Then Return
            Dim ED() As Employee.EMP_DATA = Nothing
            Dim nSelected As Integer = 0
            With Me.grdResults
                ' Commits any pending checkbox edit first; without it the cell being clicked when
                ' the menu opened would still show its old checked state.
                .EndEdit()
                If .Rows.Count <= 0 Then Return
                For Each r As DataGridViewRow In .Rows
                    ' Column 0 holds the selection checkbox, and each row's Tag holds its
                    ' Employee.EMP_DATA; ReDim Preserve grows the array by one per checked row, so
                    ' it ends with exactly nSelected entries.
                    If CBool(r.Cells(0).Value) Then
                        ReDim Preserve ED(nSelected)
                        ED(nSelected) = CType(r.Tag, Employee.EMP_DATA)
                        nSelected += 1
                    End If
                Next
            End With

            If nSelected <= 0 Then
                'no employees were selected
                Me.DisplayStatus("No employees were moved.")
                Return
            End If

            'see what list we are moving the employees to
            Dim destNode As TreeNode = TryCast(tsmi.Tag, TreeNode)
            ' Moving to the list already open would remove and re-add the same employees, so it is
            ' skipped without any status message.
            If destNode Is Me.CurrActiveEmployeeListNode Then Return

            'see what list we are moving these employees from
            Dim srcCollectionID As String = GetCollectionIDFromListNode(Me.CurrActiveEmployeeListNode)
            Dim srcListID As String = GetListIDForNode(Me.CurrActiveEmployeeListNode)
            Dim destListID As String = GetListIDForNode(destNode)
            Dim destCollectionID As String = GetCollectionIDFromListNode(destNode)

            'remove them from the current list
            If String.IsNullOrEmpty(srcListID) = False AndAlso Me.CurrActiveEmployeeListNode IsNot Nothing Then
                ' Removal is by collection and list ID, but only when there is an active node with
                ' a list ID; employees shown with no list open are only added to the destination.
                RemoveEmployeesFromList(srcCollectionID, srcListID, ED)
            End If

            'add them to the destination list
            AddEmployeesToList(destNode, ED)

            'refresh the tree
            ClearGridAndEmployeeSet(sender, e)
            ' The tree is rebuilt after the change and the active list highlighted again, and
            ' reopening it through HandleNodeDoubleClick reloads the grid without the moved
            ' employees.
            Me.RefreshTree()
            Me.HighlightCurrentlyActiveEmployeeList()
            HandleNodeDoubleClick(sender, e, Me.CurrActiveEmployeeListNode)

            Me.DisplayStatus("Completed moving " + nSelected.ToString + " employee(s)")
            _mainForm.DisplayStatus(String.Empty)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same move as above but for the single employee on the grid's current row, so no checkbox
    ''' state is read; a negative current row means nothing is selected.
    ''' </summary>
    Private Sub HandleMoveCurrentEmployeeToList(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim tsmi As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
            If tsmi Is Nothing Then Return

            Dim ED(0) As Employee.EMP_DATA
            Dim CurrRow As Integer = Me.grdResults.GetCurrentRow()
            If CurrRow < 0 Then
                'no employees were selected
                Me.DisplayStatus("No employees selected.")
                Return
            Else
                ED(0) = CType(Me.grdResults.Rows(CurrRow).Tag, Employee.EMP_DATA)
            End If

            Dim EmpName As String = String.Empty
            ' The name is read only for the status text, in its own Try, so failing to read it
            ' leaves the text empty without stopping the move.
            Try : EmpName = CStr(Me.grdResults.GetCellValue(GRDCOL.grdcolFullName, CurrRow))
            Catch ex As Exception
            End Try

            'see what list we are moving the employees to
            Dim destNode As TreeNode = TryCast(tsmi.Tag, TreeNode)
            If destNode Is Me.CurrActiveEmployeeListNode Then Return

            'see what list we are moving these employees from
            Dim srcCollectionID As String = GetCollectionIDFromListNode(Me.CurrActiveEmployeeListNode)
            Dim srcListID As String = GetListIDForNode(Me.CurrActiveEmployeeListNode)
            Dim destListID As String = GetListIDForNode(destNode)
            Dim destCollectionID As String = GetCollectionIDFromListNode(destNode)

            'remove them from the current list
            If String.IsNullOrEmpty(srcListID) = False AndAlso Me.CurrActiveEmployeeListNode IsNot Nothing Then
                RemoveEmployeesFromList(srcCollectionID, srcListID, ED)
            End If

            'add them to the destination list
            AddEmployeesToList(destNode, ED)

            'refresh the tree
            ClearGridAndEmployeeSet(sender, e)
            Me.RefreshTree()
            Me.HighlightCurrentlyActiveEmployeeList()
            HandleNodeDoubleClick(sender, e, Me.CurrActiveEmployeeListNode)

            Me.DisplayStatus("Completed moving " + EmpName)
            _mainForm.DisplayStatus(String.Empty)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the checked employees to the destination list by its collection and list IDs; the
    ''' source list is not touched, so the grid is left as it is and copying onto the list already
    ''' open is not blocked.
    ''' </summary>
    Private Sub HandleCopySelectedEmployeesToList(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim tsmi As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
            If tsmi Is Nothing Then Return
            Dim ED() As Employee.EMP_DATA = Nothing
            Dim nSelected As Integer = 0
            With Me.grdResults
                .EndEdit()
                If .Rows.Count <= 0 Then Return
                For Each r As DataGridViewRow In .Rows
                    If CBool(r.Cells(0).Value) Then
                        ReDim Preserve ED(nSelected)
                        ED(nSelected) = CType(r.Tag, Employee.EMP_DATA)
                        nSelected += 1
                    End If
                Next
            End With

            If nSelected <= 0 Then
                'no employees were selected
                Me.DisplayStatus("No employees were copied.")
                Return
            End If

            'see what list we are moving the employees to
            Dim destNode As TreeNode = TryCast(tsmi.Tag, TreeNode)
            Dim destListID As String = GetListIDForNode(destNode)
            Dim destCollectionID As String = GetCollectionIDFromListNode(destNode)

            'add them to the destination list
            AddEmployeesToList(destCollectionID, destListID, ED)

            'refresh the tree
            Me.RefreshTree()
            ' Only the tree and highlight are refreshed; the open list did not change, so the grid
            ' is not reloaded.
            Me.HighlightCurrentlyActiveEmployeeList()
            Me.DisplayStatus("Completed copying " + nSelected.ToString + " employee(s)")
            _mainForm.DisplayStatus(String.Empty)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Copies the single employee on the current grid row, using the same ID-based add as the
    ''' multi-row copy.
    ''' </summary>
    Private Sub HandleCopyCurrentEmployeeToList(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim tsmi As ToolStripMenuItem = TryCast(sender, ToolStripMenuItem)
            If tsmi Is Nothing Then Return

            Dim ED(0) As Employee.EMP_DATA
            Dim CurrRow As Integer = Me.grdResults.GetCurrentRow()
            If CurrRow < 0 Then
                'no employees were selected
                Me.DisplayStatus("No employees selected.")
                Return
            Else
                ED(0) = CType(Me.grdResults.Rows(CurrRow).Tag, Employee.EMP_DATA)
            End If

            Dim EmpName As String = String.Empty
            Try : EmpName = CStr(Me.grdResults.GetCellValue(GRDCOL.grdcolFullName, CurrRow))
            Catch ex As Exception
            End Try

            'see what list we are moving the employees to
            Dim destNode As TreeNode = TryCast(tsmi.Tag, TreeNode)
            Dim destListID As String = GetListIDForNode(destNode)
            Dim destCollectionID As String = GetCollectionIDFromListNode(destNode)

            'add them to the destination list
            AddEmployeesToList(destCollectionID, destListID, ED)

            'refresh the tree
            Me.RefreshTree()
            Me.HighlightCurrentlyActiveEmployeeList()
            Me.DisplayStatus("Completed copying " + EmpName)
            _mainForm.DisplayStatus(String.Empty)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Handles both the toolbar button and the menu item; only success is reported in the status
    ''' bar, and on success the main form receives a new array holding the current lists, or Nothing
    ''' when none are loaded.
    ''' </summary>
    Private Sub tsbSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSave.Click, tsmSave.Click
        Try
            Dim result As Boolean = SaveData(sender, e)
            If result Then
                Me.DisplayStatus("Employee Lists saved successfully")
            End If
            _mainForm.DisplayStatus(String.Empty)

            If result = True Then
                Dim listOfLists() As Employee.EMPLOYEE_LIST = Nothing
                If Me.CurrAvailableEmployeeLists IsNot Nothing Then
                    ' A new array is sized to the available lists and filled with Array.Copy, so
                    ' the main form is not handed the editor's own array object.
                    ReDim listOfLists(Me.CurrAvailableEmployeeLists.Length - 1)
                    Array.Copy(Me.CurrAvailableEmployeeLists, listOfLists, listOfLists.Length)
                End If
                _mainForm.RefreshEmployeeLists(sender, e, listOfLists)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Like Save, but also reports failure, and the dialog closes only after the save succeeds and
    ''' the main form has been sent the refreshed lists.
    ''' </summary>
    Private Sub tsbSaveClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSaveClose.Click, tsmSaveClose.Click
        Try
            Dim result As Boolean = SaveData(sender, e)
            If result Then
                Me.DisplayStatus("Employee Lists saved successfully")
            Else
                Me.DisplayStatus("There were some problems in saving the employee lists")
            End If
            _mainForm.DisplayStatus(String.Empty)

            If result = True Then
                Dim listOfLists() As Employee.EMPLOYEE_LIST = Nothing
                If Me.CurrAvailableEmployeeLists IsNot Nothing Then
                    ReDim listOfLists(Me.CurrAvailableEmployeeLists.Length - 1)
                    Array.Copy(Me.CurrAvailableEmployeeLists, listOfLists, listOfLists.Length)
                End If
                _mainForm.RefreshEmployeeLists(sender, e, listOfLists)
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the menu entry's enabled state in step with the toolbar button, so code only needs to
    ''' set the button.
    ''' </summary>
    Private Sub tsbEditEmployees_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tsbEditEmployees.EnabledChanged
        Try
            Me.tsmEditEmployees.Enabled = Me.tsbEditEmployees.Enabled
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region " Grid Interaction Procedures "

    ''' <summary>
    ''' A right-click on a data cell first makes that row current, so the context menu's
    ''' current-employee commands act on the row that was clicked.
    ''' </summary>
    Private Sub grdResults_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdResults.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim hti As System.Windows.Forms.DataGridView.HitTestInfo = Me.grdResults.HitTest(e.X, e.Y)
            If hti.Type = DataGridViewHitTestType.Cell AndAlso hti.RowIndex >= 0 Then
                Try : Me.grdResults.GoToRow(hti.RowIndex)
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the employee context menu at the mouse point, in the grid's own coordinates, on
    ''' release of the right button.
    ''' </summary>
    Private Sub grdResults_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grdResults.MouseUp
        Try
            If e.Button = MouseButtons.Right Then
                Dim hti As System.Windows.Forms.DataGridView.HitTestInfo = Me.grdResults.HitTest(e.X, e.Y)
                Dim ArgFake As MouseEventArgs = New System.Windows.Forms.MouseEventArgs(MouseButtons.Left, 1, e.X, e.Y, e.Delta)

                Me.cmsEmployees.Show(Me.grdResults, New System.Drawing.Point(e.X, e.Y))
            End If
        Catch ex As Exception

        End Try
    End Sub


#End Region

#Region " Employee List Add Update Delete code "

    ''' <summary>
    ''' Sends the request parameters to the server in batches of at most 500 IDs, one message per
    ''' batch, waiting on each reply before sending the next; the result returned is whatever the
    ''' last reply or timeout left in _empListUpdateResult.
    ''' </summary>
    Public Shared Function AddUpdateDeleteEmployeeList(ByRef SearchSocket As TELTANORSocketProxy, ByVal parms As dlgEmployeeListEditor.EmployeeListUpdateRequestParms) As dlgEmployeeListEditor.EmployeeListUpdateResult
        Static BusyProcessing As Boolean = False
        ' A call that arrives through Application.DoEvents while another waits below cannot wait for
        ' it: the first resumes only after this one returns. It is refused instead.
        If BusyProcessing Then Return New dlgEmployeeListEditor.EmployeeListUpdateResult(False, "Another employee list update is in progress")
        BusyProcessing = True
        Try

            'get the string representation of the parms
            Dim strParms As String = parms.ToString()
            Dim SSNarray() As String = parms.DiSSNNumbers
            Dim nTotalNumEmployees As Integer = 0
            If SSNarray IsNot Nothing Then nTotalNumEmployees = SSNarray.Length
            ' Switches the shared callback into record caching with its records cleared and status
            ' shown, before any message is sent.
            _SCB.Caching = MySocketCallBack.CACHING_MODE.CACHE_RECORDS
            _SCB.ResetRecords()
            _SCB.SuppressStatus = False


            SearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRELSX", "GENERAL")
            Dim CommandInfo As New TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "03", "07", "00", "N", strParms)

            ' Starts each call as a failure with no message, so a timeout on the first batch
            ' returns that failure.
            _empListUpdateResult = New dlgEmployeeListEditor.EmployeeListUpdateResult(False, String.Empty)

            ' i walks the 1-based positions of the IDs, k is where the current batch starts, and j
            ' stays 0, so the loop only ends through Exit Do.
            Dim i As Integer = 1
            Dim j As Integer = 0
            Dim k As Integer = i
            Dim tmpSSNarray() As String = Nothing
            Dim tmpIndex As Integer = 0
            ' A clone is sent so that replacing DiSSNNumbers for each batch does not change the
            ' caller's parms object.
            Dim tmpParms As dlgEmployeeListEditor.EmployeeListUpdateRequestParms = CType(parms.Clone(), dlgEmployeeListEditor.EmployeeListUpdateRequestParms)
            Dim nItems As Integer = 1

            Do While j <= nTotalNumEmployees

                'Checks the range in the case of exact multiples of 500
                Dim endRange As Integer = k + 499
                ' tmpIndex restarts at 0 and ReDim Preserve resizes from index 0, so each batch
                ' array holds only its own IDs; a 200-ID batch after a 500-ID one shrinks the
                ' array to exactly 200.
                tmpIndex = 0
                For i = k To endRange
                    ' For 1200 IDs the batches are 1 to 500, 501 to 1000 and 1001 to 1200; with
                    ' none at all, the first check exits at once and one message goes out with no
                    ' IDs.
                    If i > nTotalNumEmployees Then Exit For
                    ReDim Preserve tmpSSNarray(tmpIndex)
                    tmpSSNarray(tmpIndex) = SSNarray(i - 1)
                    tmpIndex = tmpIndex + 1
                Next

                tmpParms.DiSSNNumbers = tmpSSNarray
                strParms = tmpParms.ToString()

                'check if parms exist
                _IsProcessing = True
                If tmpSSNarray Is Nothing Then
                    nItems = nItems + 1
                Else
                    nItems = nItems + 1
                End If

                CommandInfo = New TELTANORDataStructures.ServerCommandInfo(SearchSocket.TaskInfo, "03", "07", "00", "N", strParms)
                ' Each reply removes these handlers, so every message of 500 IDs adds them again.
                AddHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddUpdateDeleteEmployeeList
                AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                With SearchSocket
                    .CommandInfo = CommandInfo
                    .SendCommand(.TaskInfo, .CommandInfo)
                End With
                ' Pumps window messages until a reply or timeout handler clears _IsProcessing;
                ' this is how the shared handlers get to run while this method waits.
                Do While _IsProcessing
                    Application.DoEvents()
                Loop
                ' After a full batch i is endRange plus 1; if that position still exists another
                ' batch starts there. For exactly 1000 IDs, the second batch ends with i at 1001
                ' and the loop exits with no empty third message.
                If i <= nTotalNumEmployees Then
                    k = endRange + 1
                Else
                    Exit Do
                End If
            Loop
            Return _empListUpdateResult
        Finally
            BusyProcessing = False
        End Try
    End Function

    ''' <summary>
    ''' Reply handler for command "03" option "07"; every status under it records a result, detaches
    ''' both handlers and clears _IsProcessing, while replies for other commands or options are
    ''' ignored and the wait goes on.
    ''' </summary>
    Private Shared Sub ProcessAddUpdateDeleteEmployeeList(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Select Case MH.strCmd
            Case "03"
                Select Case MH.strOption
                    Case "07"
                        Select Case MH.strStatus
                            Case "03"
                                ' Status "03" is the only status treated as success; every other
                                ' status is stored as a failure carrying the trimmed reply text.
                                _empListUpdateResult = New dlgEmployeeListEditor.EmployeeListUpdateResult(True, String.Empty)
                                'try to get the new list ID
                                Try
                                    ' The new list ID is taken as six characters from the last
                                    ' asterisk in the reply, asterisk included, which matches the
                                    ' leading asterisk IsListInNewFormat looks for.
                                    Dim listIndex As Integer = strInfo.LastIndexOf("*")
                                    ' If there is no asterisk or fewer than six characters from
                                    ' it, Substring throws and the catch leaves the result a
                                    ' success with no new list ID assigned here.
                                    Dim newListID As String = strInfo.Substring(listIndex, 6)
                                    _empListUpdateResult.newListID = newListID
                                Catch ex As Exception

                                End Try
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddUpdateDeleteEmployeeList
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                            Case "04"
                                _empListUpdateResult = New dlgEmployeeListEditor.EmployeeListUpdateResult(False, Trim(strInfo))
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddUpdateDeleteEmployeeList
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                            Case Else
                                _empListUpdateResult = New dlgEmployeeListEditor.EmployeeListUpdateResult(False, Trim(strInfo))
                                RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddUpdateDeleteEmployeeList
                                RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
                                _IsProcessing = False
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Ends the wait on a server timeout without touching _empListUpdateResult, so the call returns
    ''' the first-batch failure or the previous batch's reply; it also closes any progress display,
    ''' ignoring errors.
    ''' </summary>
    Private Shared Sub HandleTimeout(ByVal sender As Object)
        RemoveHandler _SCB.NotifyReceiveComplete, AddressOf ProcessAddUpdateDeleteEmployeeList
        RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = False
        Try : TELTANORGlobal.CloseProgress()
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
