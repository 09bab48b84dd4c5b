Imports System.IO
Imports System.Reflection
Imports TELTANORSystem.TELTANORNetBase

''' <summary>
''' The main window: the navigation tree of LinkNodes (from MainTree.txt), the district box, the
''' employee search and its results grid, the Window menu and the status strip.
''' </summary>
Public Class frmMain

#Region "Tree"
    Private _LinkNodes As New List(Of LinkNode)

    ''' <summary>Every link node of the tree, hidden ones included.</summary>
    Public ReadOnly Property LinkNodes() As LinkNode()
        Get
            Return _LinkNodes.ToArray()
        End Get
    End Property

    ''' <summary>
    ''' Builds the tree from MainTree.txt: each node takes the user's security flag for its
    ''' MasterFileID ("R" when the server names none); a node flagged "N" is not shown.
    ''' </summary>
    Private Sub LoadTree()
        Dim parents As New List(Of TreeNodeCollection) From {treeMain.Nodes}
        treeMain.Nodes.Clear()
        _LinkNodes.Clear()
        For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MainTree.txt"))
            If line.Trim = "" OrElse line.StartsWith("#") Then Continue For
            Dim level As Integer = (line.Length - line.TrimStart.Length) \ 2
            Dim p() As String = line.Trim.Split("|"c)
            Dim ln As New LinkNode(p(0), p(1), p(4), p(2), p(3))
            If _LinkSecurity.ContainsKey(ln.MasterFileID) Then ln.SecurityFlag = _LinkSecurity(ln.MasterFileID)
            _LinkNodes.Add(ln)
            Do While parents.Count > level + 1
                parents.RemoveAt(parents.Count - 1)
            Loop
            If LinkNode.ShouldLinkNodeBeDisplayed(ln) Then parents(level).Add(ln)
            parents.Add(ln.Nodes)
        Next
    End Sub

    Private Sub treeMain_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles treeMain.NodeMouseDoubleClick
        If TypeOf e.Node Is LinkNode Then OpenLinkNode(CType(e.Node, LinkNode))
    End Sub

    Private Sub treeMain_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles treeMain.KeyDown
        If e.KeyCode = Keys.Enter AndAlso TypeOf treeMain.SelectedNode Is LinkNode Then OpenLinkNode(CType(treeMain.SelectedNode, LinkNode))
    End Sub

    ''' <summary>
    ''' Opens the screen of a node the way its code expects: MyLinkNode is set before anything reads
    ''' its SecurityFlag; an OpenKind "Property=Value" sets that property (LaunchType); an RCA
    ''' report form is also the EntryPoint field _RCAnnnform and loads its selection; an employee
    ''' screen without a parameterless New is made for the selected employee; a master file ("mf") is
    ''' then asked for change mode. Returns the form, or Nothing when the screen is not in this build
    ''' (or no employee is selected for an "emp" node or an employee screen).
    ''' </summary>
    Public Function OpenLinkNode(ByVal ln As LinkNode) As Form
        If ln.FormName = "" Then Return Nothing
        If ln.OpenKind = "emp" AndAlso String.IsNullOrEmpty(SelectedEmployee.SSN) Then
            DisplayStatus("Select an employee first.")
            Return Nothing
        End If
        If ln.OpenKind = "report" Then
            My.Forms.frmReport.MyLinkNode = ln
            My.Forms.frmReport.ReportSelection = ln.MasterFileID
            My.Forms.frmReport.Show()
            Return My.Forms.frmReport
        End If
        Dim t As Type = GetType(frmMain).Assembly.GetType("SolteZa." & ln.FormName)
        If t Is Nothing Then
            DisplayStatus(ln.Text & " is not in this build.")
            Return Nothing
        End If
        If ln.OpenKind = "quickpeek" Then Return New QuickPeekManager().ShowRetirementNames(QuickPeekManager.SelectedEmployees())
        Dim frm As Form
        If ln.OpenKind = "pyhdate" Then
            frm = New frmPYHDATERange(SettingsPYHDATEStartDate, SettingsPYHDATEEndDate)
            SetMember(frm, "MyLinkNode", ln)
        ElseIf t.GetConstructor(Type.EmptyTypes) Is Nothing Then
            ' An employee screen made for (mode, node, employee): change mode on a "W" node, else view.
            If String.IsNullOrEmpty(SelectedEmployee.SSN) Then
                DisplayStatus("Select an employee first.")
                Return Nothing
            End If
            Dim ctor As ConstructorInfo = t.GetConstructors().First(Function(c) c.GetParameters().Length = 3)
            Dim mode As Object = [Enum].Parse(ctor.GetParameters()(0).ParameterType, If(ln.SecurityFlag = "W", "CHANGE_MODE", "VIEW_ONLY_MODE"))
            frm = CType(ctor.Invoke(New Object() {mode, ln, SelectedEmployee}), Form)
        Else
            frm = CType(Activator.CreateInstance(t), Form)
            SetMember(frm, "MyLinkNode", ln)
        End If
        If ln.OpenKind.Contains("=") Then SetMember(frm, ln.OpenKind.Split("="c)(0), ln.OpenKind.Split("="c)(1))
        If ln.OpenKind = "rca" Then
            Dim f As System.Reflection.FieldInfo = GetType(EntryPoint).GetField("_" & ln.MasterFileID & "form")
            If f IsNot Nothing Then f.SetValue(Nothing, frm)
            CallByName(frm, "LoadSelection", CallType.Method, ln.MasterFileID)
        End If
        frm.Show()
        ' A master file asks for change mode once shown; its Mode setter lowers it on a node not "W".
        If ln.OpenKind = "mf" Then SetMember(frm, "Mode", DATA_FORM_MODE.CHANGE_MODE)
        Return frm
    End Function

    Private Shared Sub SetMember(ByVal target As Object, ByVal name As String, ByVal value As Object)
        Dim p As PropertyInfo = target.GetType().GetProperty(name, BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
        If p Is Nothing Then p = target.GetType().GetProperty(name)
        If p IsNot Nothing AndAlso p.PropertyType.IsEnum Then value = [Enum].Parse(p.PropertyType, CStr(value))
        If p IsNot Nothing AndAlso p.CanWrite Then p.SetValue(target, value, Nothing)
    End Sub
#End Region

#Region "Employees"
    ''' <summary>The employee the data screens open for: the row picked in grdResults.</summary>
    Public Property SelectedEmployee As Employee.EMP_DATA
    ''' <summary>GETEMX security bytes: 11 which ID the grid shows, 12 how much of the SSN, 19 the external reference column.</summary>
    Public _GETEMXByte11 As String = ""
    Public _GETEMXByte12 As String = ""
    Public _GETEMXByte19 As String = ""
    Private _Employees As New List(Of Employee.EMP_DATA)

    ''' <summary>Searches the employees of the district box by the kind chosen; an empty value is refused.</summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSearch.Click
        If Trim(txtSearch.Text) = "" Then
            DisplayStatus("Enter a value to search for.")
            txtSearch.Focus()
            Return
        End If
        Dim spec As New Employee.EMPLOYEE_SEARCH_SPEC_EX
        spec.SearchType = Employee.EMP_SEARCH_TYPE.Simple
        spec.District = cboDistricts.Text
        spec.SearchCategory = CType(Choose(cboSearchBy.SelectedIndex + 1, Employee.EMP_SEARCH_CATEGORY.SearchByLastName, Employee.EMP_SEARCH_CATEGORY.SearchByFirstName,
                                           Employee.EMP_SEARCH_CATEGORY.SearchBySSN, Employee.EMP_SEARCH_CATEGORY.SearchByExternalReference), Employee.EMP_SEARCH_CATEGORY)
        spec.Value = Trim(txtSearch.Text)
        spec.TermFlag = If(chkTerminated.Checked, Employee.EMP_TERM_FLAG.Both, Employee.EMP_TERM_FLAG.ActiveOnly)
        spec.SearchCoverage = Employee.EMP_SEARCH_COVERAGE.Employees
        spec.FiscalYear = TELTANORClass.UserYear
        Dim found As Employee.EMP_DATA() = Employee.Search(_MySocketProxy, spec)
        CloseProgress()
        DisplayEmployees(If(found, New Employee.EMP_DATA() {}), False)
        DisplayStatus(_Employees.Count & " employee(s) found")
    End Sub

    ''' <summary>Shows employees in grdResults, after the rows there when addInGrid, selects the first and makes the grid's employees the pool the data screens step through.</summary>
    Private Sub DisplayEmployees(ByVal employees As Employee.EMP_DATA(), ByVal addInGrid As Boolean)
        If Not addInGrid Then _Employees.Clear()
        _Employees.AddRange(employees.Where(Function(emp) Not IsEmployeeInGrid(emp)))
        grdResults.DataSource = _Employees.Select(Function(emp) New With {.District = emp.District, .Name = getDisplayNameForGrid(emp),
                                                                            .ID = EnforceUserSecForGrid(emp, _GETEMXByte11, _GETEMXByte12), .ExtRef = emp.ExtRef,
                                                                            .Type = emp.EmpType, .Location = emp.WorkLocation, .Terminated = emp.TermFlag}).ToList()
        grdResults.Columns("ExtRef").Visible = _GETEMXByte19 = "Y"
        SelectedEmployee = If(_Employees.Count > 0, _Employees(0), Nothing)
        EmployeeLoader.EmployeePoolArray = _Employees.Select(Function(emp) Employee.FromStructure(emp)).ToArray()
    End Sub

    Private Sub grdResults_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles grdResults.SelectionChanged
        If grdResults.CurrentRow IsNot Nothing AndAlso grdResults.CurrentRow.Index < _Employees.Count Then SelectedEmployee = _Employees(grdResults.CurrentRow.Index)
    End Sub

    Public Function IsEmployeeInGrid(ByVal emp As Employee.EMP_DATA) As Boolean
        Return _Employees.Any(Function(g) g.District = emp.District AndAlso g.SSN = emp.SSN)
    End Function

    ''' <summary>"LAST, FIRST MIDDLE" of the search row.</summary>
    Public Function getDisplayNameForGrid(ByVal emp As Employee.EMP_DATA) As String
        Return Trim(Trim(emp.LName) & ", " & Trim(emp.FName) & " " & Trim(emp.MName))
    End Function

    ''' <summary>
    ''' The ID the user may see: byte 11 "L"/"R" the Emp/App ID (external reference), "B" SSN|ID,
    ''' else the SSN; byte 12 "F" the whole SSN, "P" its last four digits, else none of it.
    ''' </summary>
    Public Function EnforceUserSecForGrid(ByVal emp As Employee.EMP_DATA, ByVal byte11 As String, ByVal byte12 As String) As String
        Dim ssn As String = Trim(emp.SSN)
        Select Case byte12
            Case "F" : ssn = FormatSSN(ssn)
            Case "P" : ssn = "***-**-" & Strings.Right(ssn, 4)
            Case Else : ssn = "***-**-****"
        End Select
        Select Case byte11
            Case "L", "R" : Return Trim(emp.ExtRef)
            Case "B" : Return ssn & "|" & Trim(emp.ExtRef)
            Case Else : Return ssn
        End Select
    End Function

    ''' <summary>A search replaces the grid's rows (btnSearch), never adds to them.</summary>
    Public ReadOnly Property IsCumulativeSearchMode As Boolean

    ''' <summary>The user may see more than one district: imported IDs then carry their district.</summary>
    Public ReadOnly Property IsMultiDistrictMode As Boolean
        Get
            Return cboDistricts.Items.Count > 1
        End Get
    End Property

    ''' <summary>The user's employee lists as the list editor last saved them.</summary>
    Public EmployeeLists As Employee.EMPLOYEE_LIST()

    Public Sub RefreshEmployeeLists(ByVal sender As Object, ByVal e As EventArgs, ByVal lists As Employee.EMPLOYEE_LIST())
        EmployeeLists = lists
    End Sub

    Public Function GetEmployeesInGrid() As Employee.EMP_DATA()
        Return If(_Employees.Count = 0, Nothing, _Employees.ToArray())
    End Function

    Public Sub DisplayImportedEmployees(ByVal sender As Object, ByVal e As EventArgs, ByVal employees As Employee.EMP_DATA(), ByVal addInGrid As Boolean)
        DisplayEmployees(employees, addInGrid)
        DisplayStatus(_Employees.Count & " employee(s) in the grid")
    End Sub

    ''' <summary>An SSN or Emp/App ID as typed or imported: upper case, without blanks and dashes.</summary>
    Public Function getProcessedEmployeeID(ByVal id As String) As String
        Return UCase(Trim(id)).Replace("-", "").Replace(" ", "")
    End Function

    ''' <summary>The phone as shown, blank when it has no digits.</summary>
    Public Function GetTrimmedPhoneNumber(ByVal phone As String) As String
        Return If(Trim(phone).Any(AddressOf Char.IsDigit), Trim(phone), "")
    End Function

    ''' <summary>Keeps the list editor's collections for the next start.</summary>
    Public Sub SaveEmployeeCollectionListMapping()
        dlgEmployeeListEditor.CollectionListMappingObject.Serialize()
    End Sub

    Private _EmployeeListEditor As dlgEmployeeListEditor

    ''' <summary>Shows the employee list editor, made again when closed or when its start (lists, tree) failed.</summary>
    Private Sub mnuEmployeeLists_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEmployeeLists.Click
        If _EmployeeListEditor Is Nothing OrElse _EmployeeListEditor.IsDisposed OrElse Not dlgEmployeeListEditor.WasEditorLoaded Then
            dlgEmployeeListEditor.WasEditorLoaded = False
            _EmployeeListEditor = New dlgEmployeeListEditor
        End If
        If dlgEmployeeListEditor.WasEditorLoaded Then _EmployeeListEditor.LoadMe(Me, e) Else DisplayStatus("The employee list editor could not be loaded.")
    End Sub
#End Region

#Region "Favorites and hot keys"
    Public _Favorites As FavoritesManager
    ''' <summary>Hot key (KeyCombination.ToString) -> MasterFileID of the node it opens.</summary>
    Private _HotKeys As New Dictionary(Of String, String)
    Private _HotKeyNode As LinkNode
    Private Shared ReadOnly _ValidHotKeys As Keys() = Enumerable.Range(Keys.A, 26).Concat(Enumerable.Range(Keys.F1, 12)).Select(Function(k) CType(k, Keys)).ToArray()

    ''' <summary>The favorites and hot keys saved by the last session.</summary>
    Private Sub LoadFavoritesAndHotKeys()
        _Favorites = If(FavoritesManager.Deserialize(), New FavoritesManager)
        If _Favorites.FavoritesEnabled Then _Favorites.ShowHideFavorites(True)
        mnuShowFavorites.Checked = _Favorites.FavoritesEnabled
        For Each ln As LinkNode In _LinkNodes
            Dim kc As KeyCombination = KeyCombination.DeserializeKeyCombination(ln.MasterFileID)
            If kc IsNot Nothing Then _HotKeys(kc.ToString) = ln.MasterFileID
        Next
    End Sub

    Private ReadOnly Property SelectedLinkNode() As LinkNode
        Get
            Return TryCast(treeMain.SelectedNode, LinkNode)
        End Get
    End Property

    Private Sub treeMain_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles treeMain.NodeMouseClick
        If e.Button = MouseButtons.Right Then treeMain.SelectedNode = e.Node
    End Sub

    Private Sub FavoritesMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuAddFavorite.Click, mnuRemoveFavorite.Click, mnuMoveFavoriteUp.Click, mnuMoveFavoriteDown.Click, mnuMoveFavoriteTop.Click, mnuMoveFavoriteBottom.Click, mnuShowFavorites.Click
        Dim ln As LinkNode = SelectedLinkNode
        If sender Is mnuShowFavorites Then
            _Favorites.FavoritesEnabled = mnuShowFavorites.Checked
            _Favorites.ShowHideFavorites(mnuShowFavorites.Checked)
            Return
        End If
        If ln Is Nothing Then Return
        ' A node under FAVORITES is a copy of its link node; both carry the node's name, by which the favorites go.
        If sender Is mnuAddFavorite Then
            _Favorites.AddToFavorites(ln)
        ElseIf sender Is mnuRemoveFavorite Then
            _Favorites.RemoveFromFavorites(ln)
        ElseIf sender Is mnuMoveFavoriteUp Then
            _Favorites.MoveUp(ln)
        ElseIf sender Is mnuMoveFavoriteDown Then
            _Favorites.MoveDown(ln)
        ElseIf sender Is mnuMoveFavoriteTop Then
            _Favorites.MoveToTop(ln)
        Else
            _Favorites.MoveToBottom(ln)
        End If
        If _Favorites.FavoritesEnabled Then
            _Favorites.ShowHideFavorites(False)
            _Favorites.ShowHideFavorites(True)
        End If
    End Sub

    Private Sub mnuSetHotKey_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSetHotKey.Click
        _HotKeyNode = SelectedLinkNode
        If _HotKeyNode IsNot Nothing Then DisplayStatus("Press the hot key (Ctrl, Alt or Shift with a letter or F-key) for " & _HotKeyNode.Text)
    End Sub

    ''' <summary>The key after Set Hot Key becomes the node's hot key; a hot key opens its node.</summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If Not _ValidHotKeys.Contains(e.KeyCode) OrElse e.Modifiers = Keys.None AndAlso (e.KeyCode < Keys.F1 OrElse e.KeyCode > Keys.F12) Then Return
        Dim kc As New KeyCombination(e.Control, e.Shift, e.Alt, e.KeyCode, _ValidHotKeys, Nothing)
        If _HotKeyNode IsNot Nothing Then
            For Each k As String In _HotKeys.Where(Function(h) h.Value = _HotKeyNode.MasterFileID).Select(Function(h) h.Key).ToList()
                _HotKeys.Remove(k)
            Next
            kc.Tag = _HotKeyNode.MasterFileID
            KeyCombination.SerializeKeyCombination(kc, _HotKeyNode.MasterFileID)
            _HotKeys(kc.ToString) = _HotKeyNode.MasterFileID
            DisplayStatus(kc.ToString & " opens " & _HotKeyNode.Text)
            _HotKeyNode = Nothing
            e.Handled = True
        ElseIf _HotKeys.ContainsKey(kc.ToString) Then
            Dim ln As LinkNode = _LinkNodes.First(Function(n) n.MasterFileID = _HotKeys(kc.ToString))
            If LinkNode.ShouldLinkNodeBeDisplayed(ln) Then OpenLinkNode(ln)
            e.Handled = True
        End If
    End Sub
#End Region

#Region "Reporting periods"
    ''' <summary>
    ''' The default reporting periods (modGlobal _Default{PERS,STRS}{Year,Month}, month IDs) become
    ''' the preset dates the data screens start from, and show in the status strip.
    ''' </summary>
    Public Sub BuildPERSandSTRSDefaultMonths()
        If IsNumeric(_DefaultPERSYear) AndAlso _DefaultPERSMonth <> "" Then _PERSPresetDate = DateSerial(CInt(_DefaultPERSYear), GetPERSActualMonth(_DefaultPERSMonth), 1)
        If IsNumeric(_DefaultSTRSYear) AndAlso _DefaultSTRSMonth <> "" Then
            Dim m As Integer = GetSTRSActualMonth(_DefaultSTRSMonth)
            _STRSPresetDate = DateSerial(CInt(_DefaultSTRSYear) - If(m > 6, 1, 0), m, 1)
        End If
        DisplayStatus("Default periods: PERS " & _DefaultPERSYear & " " & _DefaultPERSMonth & ", STRS " & _DefaultSTRSYear & " " & _DefaultSTRSMonth)
    End Sub
#End Region

#Region "Status"
    Public Sub DisplayStatus(ByVal message As String)
        tsslStatus.Text = message
    End Sub

    Public Function GetStatusMessage() As String
        Return tsslStatus.Text
    End Function

    ''' <summary>Marks the employee whose comments were just saved: "*" before the status text and the row header of the employee's results row.</summary>
    Public Sub DisplayCommentAsterisk(ByVal emp As Employee.EMP_DATA)
        DisplayStatus("* Comments on file: " & Trim(emp.District) & " " & Trim(emp.LName) & " " & Trim(emp.FName))
        For Each r As DataGridViewRow In grdResults.Rows
            If r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) Trim(CStr(If(c.Value, ""))) = Trim(emp.SSN)) Then r.HeaderCell.Value = "*"
        Next
    End Sub
#End Region

#Region "Logs"
    ''' <summary>Each log's View and Delete items are enabled while its file exists.</summary>
    Public Sub UpdateStatusLogMenu()
        mnuStatusLogging.Checked = STATUSLogging
        mnuCallLogging.Checked = CallLogging
        mnuViewStatusLog.Enabled = File.Exists(STATUSLogPath())
        mnuDeleteStatusLog.Enabled = mnuViewStatusLog.Enabled
        mnuViewCallLog.Enabled = File.Exists(CallLogPath())
        mnuDeleteCallLog.Enabled = mnuViewCallLog.Enabled
    End Sub

    Private Sub mnuLogs_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mnuLogs.DropDownOpening
        UpdateStatusLogMenu()
    End Sub

    Private Sub mnuStatusLogging_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuStatusLogging.Click
        STATUSLogging = mnuStatusLogging.Checked
    End Sub

    Private Sub mnuCallLogging_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCallLogging.Click
        CallLogging = mnuCallLogging.Checked
    End Sub

    Private Sub mnuViewStatusLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewStatusLog.Click
        ViewSTATUSLogInNotepad()
    End Sub

    Private Sub mnuDeleteStatusLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDeleteStatusLog.Click
        DeleteSTATUSLog()
    End Sub

    Private Sub mnuViewCallLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuViewCallLog.Click
        ViewCallLogInNotepad()
    End Sub

    Private Sub mnuDeleteCallLog_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDeleteCallLog.Click
        DeleteCallLog()
        UpdateStatusLogMenu()
    End Sub
#End Region

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Me.Text = TELTANORGlobal.ApplicationFriendlyName & " - Year: " & TELTANORClass.UserYear & " Dist: " & TELTANORClass.UserDiNo & " User: " & TELTANORClass.UserName
        LoadDistrictDropdown(cboDistricts)
        cboSearchBy.SelectedIndex = 0
        Dim getemx As String = GetUserSecRecord("GETEMX")
        _GETEMXByte11 = Mid(getemx, 11, 1)
        _GETEMXByte12 = Mid(getemx, 12, 1)
        _GETEMXByte19 = Mid(getemx, 19, 1)
        LoadTree()
        LoadFavoritesAndHotKeys()
        dlgEmployeeListEditor.CollectionListMappingObject.LoadSavedData(If(dlgEmployeeListEditor.CollectionListMappingObject.Deserialize(), New dlgEmployeeListEditor.CollectionListMappingObject))
        DisplayStatus("Ready")
    End Sub

    ''' <summary>Ending the program keeps the user's settings and favorites for the next start.</summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        SaveSettings()
        If _Favorites.SettingsChanged Then FavoritesManager.Serialize(_Favorites)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Close()
    End Sub

End Class
