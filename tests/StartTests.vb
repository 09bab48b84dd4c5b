Imports System.Threading
Imports SolteZa

Public Class StartTests

    ''' <summary>
    ''' Runs the real entry point on its own STA thread, because Main blocks in the message loop
    ''' until the main window closes. A WinForms timer created on that same thread ticks every 200
    ''' ms. Once the main form exists and is visible, the timer reads the caption, district and
    ''' tree, then closes the form. That close lets Main return, which sets the event the test
    ''' thread waits on for up to 60 seconds.
    ''' </summary>
    <Fact>
    Public Sub MainOpensTheMainWindowAndEndsWhenItCloses()
        ' A new GUID folder under the temp path keeps each run's server data and user files apart,
        ' so files left by earlier runs cannot change what Main loads.
        Dim root As String = Path.Combine(Path.GetTempPath(), "SolteZaTests", Guid.NewGuid().ToString("N"))
        EntryPoint._ServerDataFolder = Path.Combine(root, "ServerData")
        TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser = Path.Combine(root, "QCCUser")
        ' A new process signs in as the configured user, whoever an earlier test signed in as.
        TELTANORSystem.TELTANORNetBase.TELTANORClass.UserName = ProgramHost._ConfigUser
        Dim caption As String = "", district As String = "", nodes As Integer = 0
        Dim ended As New ManualResetEventSlim(False)
        Dim ui As New Thread(Sub()
                                 Dim t As New Windows.Forms.Timer With {.Interval = 200}
                                 AddHandler t.Tick, Sub()
                                                        ' The timer can tick before Main has built or shown
                                                        ' the form. Returning leaves the timer running so
                                                        ' the next tick tries again.
                                                        If EntryPoint._mainForm Is Nothing OrElse Not EntryPoint._mainForm.Visible Then Return
                                                        ' Stopping the timer first keeps a later tick from
                                                        ' reading or closing a form that is already closed.
                                                        t.Stop()
                                                        caption = EntryPoint._mainForm.Text
                                                        district = EntryPoint._mainForm.cboDistricts.Text
                                                        nodes = EntryPoint._mainForm.treeMain.Nodes.Count
                                                        EntryPoint._mainForm.Close()
                                                    End Sub
                                 t.Start()
                                 EntryPoint.Main()
                                 ended.Set()
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ' As a background thread it cannot keep the test process alive if Main never returns and
        ' the wait times out.
        ui.IsBackground = True
        ui.Start()
        Assert.True(ended.Wait(60000), "Main did not end when its window closed")
        ' The caption carries both the working year and the signed-in user, and the district box
        ' defaults to the first district.
        Assert.Contains("Year: 26", caption)
        Assert.Contains("User: HRUSER", caption)
        Assert.Equal("01", district)
        Assert.True(nodes > 5)
    End Sub

    ''' <summary>
    ''' Signs in as the view-only user. A link node flagged N must be left out of the tree, and a
    ''' screen flagged R must open with its save button disabled.
    ''' </summary>
    <Fact>
    Public Sub TreeNodesFollowTheUsersSecurity()
        ProgramHost.OnUI(Sub()
                             Try
                                 ProgramHost.StartProgram(user:="HRVIEW")
                                 Dim all As LinkNode() = EntryPoint._mainForm.LinkNodes
                                 ' Flattens the tree to the root nodes plus their direct children
                                 ' only. Nodes nested deeper are not gathered.
                                 Dim shown = EntryPoint._mainForm.treeMain.Nodes.Cast(Of TreeNode)().SelectMany(Function(n) n.Nodes.Cast(Of TreeNode)().Concat({n})).ToList()
                                 Dim hidden As LinkNode = all.First(Function(n) n.MasterFileID = "PERSDEV")
                                 Assert.Equal("N", hidden.SecurityFlag)
                                 Assert.DoesNotContain(hidden, shown)
                                 Assert.Equal("R", all.First(Function(n) n.MasterFileID = "MFSCMAP").SecurityFlag)
                                 ProgramHost.SelectEmployee("123456789")
                                 Dim ctl As frmCARTCTL = CType(ProgramHost.OpenNode("CARTCTL"), frmCARTCTL)
                                 Assert.Equal("R", ctl.MyLinkNode.SecurityFlag)
                                 Assert.False(ctl.tsbSave.Enabled)
                             Finally
                                 ProgramHost.CloseProgram()
                             End Try
                         End Sub)
    End Sub

    ''' <summary>
    ''' The single prompt is answered No, and ConfirmClose still returns True. So No means close
    ''' without staying, and the prompt text must mention changes.
    ''' </summary>
    <Fact>
    Public Sub ConfirmCloseClosesUnlessTheUserStays()
        ProgramHost.OnUI(Sub()
                             ProgramHost.AnswerDialogs(DialogResult.No)
                             Assert.True(ConfirmClose())
                             Assert.Contains("changes", ProgramHost.DialogTexts.Single())
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' Every link node that names a form must open a screen whose type name equals that form name.
    ''' Failures are collected by master file ID so one run reports them all.
    ''' </summary>
    <Fact>
    Public Sub EveryTreeNodeOpensItsScreen()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             Dim notOpened As New List(Of String)
                             For Each ln As LinkNode In EntryPoint._mainForm.LinkNodes.Where(Function(n) n.FormName <> "")
                                 ' Two OK answers are queued for each node to cover any message
                                 ' boxes a screen shows while opening. DoEvents then lets its load
                                 ' handlers run before the type check and close.
                                 ProgramHost.AnswerDialogs(DialogResult.OK, DialogResult.OK)
                                 Dim frm As Form = EntryPoint._mainForm.OpenLinkNode(ln)
                                 Application.DoEvents()
                                 If frm Is Nothing OrElse frm.GetType().Name <> ln.FormName Then notOpened.Add(ln.MasterFileID) Else frm.Close()
                             Next
                             Assert.Empty(notOpened)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub
End Class
