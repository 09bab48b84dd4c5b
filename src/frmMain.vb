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
    ''' its SecurityFlag; an RCA report form is also the EntryPoint field _RCAnnnform and loads its
    ''' selection; an employee screen without a parameterless New is made for the selected employee;
    ''' a master file ("mf") is then asked for change mode. Returns the form, or Nothing when the
    ''' screen is not in this build (or no employee is selected).
    ''' </summary>
    Public Function OpenLinkNode(ByVal ln As LinkNode) As Form
        If ln.FormName = "" Then Return Nothing
        Dim t As Type = GetType(frmMain).Assembly.GetType("SolteZa." & ln.FormName)
        If t Is Nothing Then
            DisplayStatus(ln.Text & " is not in this build.")
            Return Nothing
        End If
        Dim frm As Form
        If t.GetConstructor(Type.EmptyTypes) Is Nothing Then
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
        If p IsNot Nothing AndAlso p.CanWrite Then p.SetValue(target, value, Nothing)
    End Sub
#End Region

#Region "Employees"
    ''' <summary>The employee the data screens open for.</summary>
    Public Property SelectedEmployee As Employee.EMP_DATA
#End Region

#Region "Status"
    Public Sub DisplayStatus(ByVal message As String)
        tsslStatus.Text = message
    End Sub

    Public Function GetStatusMessage() As String
        Return tsslStatus.Text
    End Function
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
        LoadTree()
        DisplayStatus("Ready")
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Close()
    End Sub

End Class
