Imports System.Threading
Imports TELTANORSystem.TELTANORNetBase

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program for the tests on one UI thread, each start against a fresh copy of the stand-in
''' server's seed data and an empty user folder.
''' </summary>
Public Module ProgramHost
    Private _UIThread As Thread
    Private _Queue As New System.Collections.Concurrent.BlockingCollection(Of Action)
    Friend ReadOnly _ConfigUser As String = TELTANORClass.UserName

    ''' <summary>Runs body on the UI thread and waits for it; its exception is thrown here.</summary>
    Public Sub OnUI(ByVal body As Action)
        If _UIThread Is Nothing Then
            _UIThread = New Thread(Sub()
                                       For Each a As Action In _Queue.GetConsumingEnumerable()
                                           a()
                                       Next
                                   End Sub)
            _UIThread.IsBackground = True
            _UIThread.SetApartmentState(ApartmentState.STA)
            _UIThread.Start()
        End If
        Dim failure As Exception = Nothing
        Dim finished As New ManualResetEventSlim(False)
        _Queue.Add(Sub()
                       Try
                           body()
                       Catch ex As Exception
                           failure = ex
                       Finally
                           finished.Set()
                       End Try
                   End Sub)
        finished.Wait()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Starts the program as Sub Main does, short of Application.Run, and shows the main window; the
    ''' user's folder is a new one unless given (a second start of the same user); user signs in
    ''' another user than App.config's (its security comes from the server's data).
    ''' </summary>
    Public Sub StartProgram(Optional ByVal userFolder As String = Nothing, Optional ByVal user As String = Nothing)
        TELTANORClass.UserName = If(user, _ConfigUser)
        Dim root As String = Path.Combine(Path.GetTempPath(), "SolteZaTests", Guid.NewGuid().ToString("N"))
        SolteZa.EntryPoint._ServerDataFolder = Path.Combine(root, "ServerData")
        TELTANORGlobal.TELTANORPathDataQCCUser = If(userFolder, Path.Combine(root, "QCCUser"))
        ' The favorites keep the tree of the program's one main window: a test's new start begins afresh.
        For Each name As String In {"TheTree", "AllLinkNodes"}
            GetType(SolteZa.FavoritesManager).GetField(name, Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).SetValue(Nothing, Nothing)
        Next
        ' Nor does a request an earlier test left waiting keep the one-request-at-a-time calls busy.
        For Each t As Type In {GetType(SolteZa.GlobalServerCalls), GetType(SolteZa.Employee)}
            For Each name As String In {"_IsProcessing", "_IsSearching"}
                t.GetField(name, Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).SetValue(Nothing, False)
            Next
        Next
        SolteZa.EntryPoint.Start()
        SolteZa.EntryPoint._mainForm.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>The texts of the message boxes AnswerDialogs closed, in order.</summary>
    Public DialogTexts As New List(Of String)
    Private _Answers As New Queue(Of DialogResult)
    Private _DialogTimer As Windows.Forms.Timer

    ''' <summary>
    ''' Answers the next message boxes (MessageBox, MsgBox) the program shows with these results, in
    ''' order (OK once they run out), keeping each box's text in DialogTexts. Call it on the UI thread.
    ''' </summary>
    Public Sub AnswerDialogs(ByVal ParamArray answers() As DialogResult)
        For Each a As DialogResult In answers
            _Answers.Enqueue(a)
        Next
        If _DialogTimer Is Nothing Then
            _DialogTimer = New Windows.Forms.Timer With {.Interval = 50}
            AddHandler _DialogTimer.Tick, AddressOf AnswerOpenDialogs
            _DialogTimer.Start()
        End If
    End Sub

    Private Sub AnswerOpenDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            Dim text As String = f.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) CStr(fi.GetValue(f))).FirstOrDefault(Function(v) v IsNot Nothing AndAlso v <> f.Text)
            DialogTexts.Add(If(text, f.Text))
            f.DialogResult = If(_Answers.Count > 0, _Answers.Dequeue(), DialogResult.OK)
        Next
    End Sub

    ''' <summary>Opens the node of this MasterFileID that the tree shows as a double-click does and returns its form, the main window still there.</summary>
    Public Function OpenNode(ByVal masterFileID As String) As Form
        Dim shown As Func(Of TreeNodeCollection, IEnumerable(Of TreeNode)) = Nothing
        shown = Function(nodes) nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(shown(n.Nodes)))
        Dim ln As SolteZa.LinkNode = shown(SolteZa.EntryPoint._mainForm.treeMain.Nodes).OfType(Of SolteZa.LinkNode)().FirstOrDefault(Function(n) n.MasterFileID = masterFileID)
        If ln Is Nothing Then Throw New InvalidOperationException("The tree shows no node " & masterFileID)
        Dim f As Form = SolteZa.EntryPoint._mainForm.OpenLinkNode(ln)
        Application.DoEvents()
        ' Mono ends the program when an exception escapes a handler: the main window must still be there.
        If SolteZa.EntryPoint._mainForm.IsDisposed Then Throw New InvalidOperationException("Opening " & masterFileID & " closed the main window")
        Return f
    End Function

    ''' <summary>Searches with the main window's search (by "Last Name", "SSN", "External Ref" ...); the first row found is selected.</summary>
    Public Sub Search(ByVal by As String, ByVal value As String)
        With SolteZa.EntryPoint._mainForm
            .cboSearchBy.SelectedIndex = .cboSearchBy.Items.IndexOf(by)
            .txtSearch.Text = value
            .btnSearch.PerformClick()
        End With
    End Sub

    ''' <summary>
    ''' Types value into a grid cell as a user does: select it, edit, end the edit; in a drop-down it
    ''' picks the first item whose text starts with value.
    ''' </summary>
    Public Sub TypeInCell(ByVal grid As DataGridView, ByVal row As Integer, ByVal column As String, ByVal value As String)
        grid.CurrentCell = grid.Rows(row).Cells(column)
        grid.BeginEdit(True)
        Dim combo As ComboBox = TryCast(grid.EditingControl, ComboBox)
        If combo IsNot Nothing Then
            combo.SelectedIndex = combo.FindString(value)
        Else
            grid.EditingControl.Text = value
        End If
        grid.EndEdit()
    End Sub

    ''' <summary>Finds the employee of this SSN with the main window's search and selects it.</summary>
    Public Sub SelectEmployee(ByVal ssn As String)
        Search("SSN", ssn)
        If SolteZa.EntryPoint._mainForm.SelectedEmployee.SSN <> ssn Then Throw New InvalidOperationException("No employee " & ssn & " found")
    End Sub

    Public Sub CloseProgram()
        ' A screen left with unsaved changes asks on closing, whichever test ran first.
        AnswerDialogs()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
        Next
        Application.DoEvents()
        _Answers.Clear()
        DialogTexts.Clear()
    End Sub
End Module
