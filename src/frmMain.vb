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
    ''' report form is also the EntryPoint field _RCAnnnform and loads its
    ''' selection. Returns the form, or Nothing when the screen is not in this build.
    ''' </summary>
    Public Function OpenLinkNode(ByVal ln As LinkNode) As Form
        If ln.FormName = "" Then Return Nothing
        Dim t As Type = GetType(frmMain).Assembly.GetType("SolteZa." & ln.FormName)
        If t Is Nothing Then
            DisplayStatus(ln.Text & " is not in this build.")
            Return Nothing
        End If
        Dim frm As Form = CType(Activator.CreateInstance(t), Form)
        SetMember(frm, "MyLinkNode", ln)
        If ln.OpenKind.Contains("=") Then SetMember(frm, ln.OpenKind.Split("="c)(0), ln.OpenKind.Split("="c)(1))
        If ln.OpenKind = "rca" Then
            Dim f As System.Reflection.FieldInfo = GetType(EntryPoint).GetField("_" & ln.MasterFileID & "form")
            If f IsNot Nothing Then f.SetValue(Nothing, frm)
            CallByName(frm, "LoadSelection", CallType.Method, ln.MasterFileID)
        End If
        frm.Show()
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
    ''' <summary>The employee the data screens open for.</summary>
    Public Property SelectedEmployee As Employee.EMP_DATA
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
