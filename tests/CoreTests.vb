Imports SolteZa

''' <summary>The core jobs from the program's start.</summary>
Public Class CoreTests

    ''' <summary>
    ''' Starts the program on the UI thread through ProgramHost.OnUI and checks the dates that
    ''' start-up leaves in modGlobal. The fiscal year here runs from the first of July to the
    ''' thirtieth of June of the following year, so the begin and end dates fall in different
    ''' calendar years.
    ''' </summary>
    <Fact>
    Public Sub LogOnTakesTheSoftwareDateFromTheServer()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Assert.Equal(#12/15/2026#, modGlobal._SoftwareDate)
                             Assert.Equal(#7/1/2026#, modGlobal._SoftwareFYBeginDate)
                             Assert.Equal(#6/30/2027#, modGlobal._SoftwareFYEndDate)
                             ' After start the district combo box shows the two-digit code "01".
                             ' GetDistrictName in the master-file test below is given "1" for the
                             ' same district.
                             Assert.Equal("01", EntryPoint._mainForm.cboDistricts.Text)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' Covers three cases of the main search: one active match, a second match once terminated
    ''' employees are included, and a refused blank search.
    ''' </summary>
    <Fact>
    Public Sub SearchFindsEmployeesAndSelectsOne()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             With EntryPoint._mainForm
                                 .txtSearch.Text = "garcia"
                                 .btnSearch.PerformClick()
                                 Assert.Equal(1, .grdResults.Rows.Count)
                                 Assert.Equal("GARCIA, MARIA L", .grdResults.Rows(0).Cells("Name").Value)
                                 ' The grid masks the ID to its last four digits, while
                                 ' SelectedEmployee keeps all nine digits. The mask applies to
                                 ' what is shown, not to the selected record.
                                 Assert.Equal("***-**-6789", .grdResults.Rows(0).Cells("ID").Value)
                                 Assert.Equal("123456789", .SelectedEmployee.SSN)
                                 ' Repeating the same search text with chkTerminated checked
                                 ' widens the result from one row to two.
                                 .chkTerminated.Checked = True
                                 .btnSearch.PerformClick()
                                 Assert.Equal(2, .grdResults.Rows.Count)
                                 ' A single space counts as no input. The search is refused with a
                                 ' status message instead of being run.
                                 .txtSearch.Text = " "
                                 .btnSearch.PerformClick()
                                 Assert.Equal("Enter a value to search for.", .GetStatusMessage())
                             End With
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub GetEmployeeReadsTheEmployeeRecords()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ' GetEmployee takes the socket proxy and a twelve-character key whose
                             ' last nine digits are the ID 123456789 found by the search test.
                             Dim emp As Employee = Employee.GetEmployee(EntryPoint._MySocketProxy, "010123456789")
                             ' LastName comes back padded, so it is trimmed before the comparison.
                             Assert.Equal("GARCIA", Trim(emp.LastName))
                             Assert.Equal(#4/12/1980#, emp.DOB)
                             Assert.True(emp.HasNameHistory)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' Favorites, their order, a hot key and the window size must all survive a close and a restart
    ''' in the same user data folder.
    ''' </summary>
    <Fact>
    Public Sub FavoritesAndHotKeysComeBackAtTheNextStart()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ' The user folder is kept so the global can be set back to it before
                             ' the second start. That makes the restart read what the first run
                             ' saved.
                             Dim folder As String = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser
                             With EntryPoint._mainForm
                                 ' Adds CARTACC and then CARTCTL, so CARTCTL is the second
                                 ' favorite, at index 1.
                                 For Each id As String In {"CARTACC", "CARTCTL"}
                                     .treeMain.SelectedNode = .LinkNodes.First(Function(n) n.MasterFileID = id)
                                     .mnuAddFavorite.PerformClick()
                                 Next
                                 .mnuShowFavorites.PerformClick()
                                 ' Nodes(1) is CARTCTL. Moving it to the top gives the order
                                 ' asserted after restart: "Retirement Control" before "Retirement
                                 ' Accumulators".
                                 .treeMain.SelectedNode = .treeMain.Nodes("FAVORITES").Nodes(1)
                                 .mnuMoveFavoriteTop.PerformClick()
                                 .treeMain.SelectedNode = .LinkNodes.First(Function(n) n.MasterFileID = "CARTCTL")
                                 .mnuSetHotKey.PerformClick()
                             End With
                             ' Ctrl+K sent right after mnuSetHotKey is the key bound to CARTCTL.
                             ' The same keys open frmCARTCTL after the restart.
                             SendKeysTo(EntryPoint._mainForm, Keys.Control Or Keys.K)
                             ' This size string is only in memory, so it can come back after
                             ' restart only if closing the main form writes it out.
                             modGlobal.SettingsPERSLocSize = "10,20,700,500"
                             EntryPoint._mainForm.Close()
                             Application.DoEvents()
                             TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser = folder
                             ' Clearing the value before restart proves that the asserted
                             ' "10,20,700,500" was read from saved settings rather than left in
                             ' memory.
                             modGlobal.SettingsPERSLocSize = ""
                             ProgramHost.StartProgram(folder)
                             Dim fav As TreeNode = EntryPoint._mainForm.treeMain.Nodes("FAVORITES")
                             Assert.Equal({"Retirement Control", "Retirement Accumulators"}, fav.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
                             Assert.Equal("10,20,700,500", modGlobal.SettingsPERSLocSize)
                             ' An employee is selected before the hot key because employee screens
                             ' refuse to open without one, as the next test shows.
                             ProgramHost.SelectEmployee("123456789")
                             SendKeysTo(EntryPoint._mainForm, Keys.Control Or Keys.K)
                             Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) f.Name = "frmCARTCTL")
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AnEmployeeScreenWantsAnEmployeeFirst()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ' With no employee selected, OpenNode returns Nothing for CARTMR87.
                             ' The reason goes to the status bar, and the main form is not closed.
                             Assert.Null(ProgramHost.OpenNode("CARTMR87"))
                             Assert.Equal("Select an employee first.", EntryPoint._mainForm.GetStatusMessage())
                             Assert.False(EntryPoint._mainForm.IsDisposed)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub SavedColumnWidthsComeBackAtTheNextStart()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim folder As String = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser
                             ProgramHost.SelectEmployee("123456789")
                             ProgramHost.AnswerDialogs()
                             Dim f As frmCARTAI = CType(ProgramHost.OpenNode("CARTAI"), frmCARTAI)
                             ' 173 is just a width unlikely to be a default, so finding it after
                             ' restart shows it was saved.
                             f.qgDetails.Columns(1).Width = 173
                             f.Close()
                             EntryPoint._mainForm.Close()
                             Application.DoEvents()
                             ' A new process has only the saved settings.
                             modGlobal.SettingsCARTAIFormColWidths = Nothing
                             ' Restarting in the same folder and reopening CARTAI for the same
                             ' employee must restore the width from the settings written on close.
                             ProgramHost.StartProgram(folder)
                             ProgramHost.SelectEmployee("123456789")
                             Assert.Equal(173, CType(ProgramHost.OpenNode("CARTAI"), frmCARTAI).qgDetails.Columns(1).Width)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub StatusAndServerCallLogsAreKeptAndDeletedFromTheMenu()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             With EntryPoint._mainForm
                                 ' Each click toggles its logging on here; the same clicks further
                                 ' down turn it off again before the logs are viewed and deleted.
                                 .mnuStatusLogging.PerformClick()
                                 .mnuCallLogging.PerformClick()
                                 ProgramHost.SelectEmployee("123456789")
                                 ' DisplayStatus on an employee screen also writes its message to
                                 ' the status log file once status logging is on.
                                 CType(ProgramHost.OpenNode("CARTPI"), frmCARTPI).DisplayStatus("PERS ID checked")
                                 .UpdateStatusLogMenu()
                                 Assert.True(.mnuDeleteStatusLog.Enabled AndAlso .mnuDeleteCallLog.Enabled)
                                 Assert.Contains("PERS ID checked", File.ReadAllText(STATUSLogPath()))
                                 ' Call-log lines hold the form name, the host and the server
                                 ' command, separated by "|". Calls from both the main form and
                                 ' frmCARTPI are recorded.
                                 Assert.Contains("frmMain|localhost|HRE.HRELSX.GENERAL.02.04", File.ReadAllText(CallLogPath()))
                                 Assert.Contains("frmCARTPI|localhost|HRE.", File.ReadAllText(CallLogPath()))
                                 .mnuStatusLogging.PerformClick()
                                 .mnuCallLogging.PerformClick()
                                 .mnuViewCallLog.PerformClick()
                                 Dim viewer As Process = Nothing
                                 ' The log viewer runs as a separate process. The test polls for a
                                 ' process named xedit up to 50 times, 100 ms apart (about five
                                 ' seconds), and kills it once found.
                                 For i As Integer = 1 To 50
                                     viewer = Process.GetProcessesByName("xedit").FirstOrDefault()
                                     If viewer IsNot Nothing Then Exit For
                                     Threading.Thread.Sleep(100)
                                 Next
                                 Assert.NotNull(viewer)
                                 viewer.Kill()
                                 .mnuDeleteStatusLog.PerformClick()
                                 .mnuDeleteCallLog.PerformClick()
                                 ' Deleting removes both files, after which both view items are
                                 ' disabled.
                                 Assert.False(File.Exists(STATUSLogPath()) OrElse File.Exists(CallLogPath()))
                                 Assert.False(.mnuViewStatusLog.Enabled OrElse .mnuViewCallLog.Enabled)
                             End With
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub MasterFilesAnswerFromTheServerTables()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ' _RetirementSystemDictionary maps code "02" to an M_RET_SYSTEM
                             ' record whose padded name trims to CALSTRS.
                             Assert.Equal("CALSTRS", Trim(CType(_RetirementSystemDictionary("02"), TELTANORSystem.Databases.PERPAY.M_RET_SYSTEM).MrsName))
                             Assert.Equal("SAMPLE UNIFIED SCHOOL DISTRICT", GetDistrictName("1"))
                             ' With SendAll "Y" for district "01", three profiles come back in
                             ' this order. Their SPNo values are padded, so each is trimmed.
                             Dim parms As New GlobalServerCalls.StatDedProfileSearchParms With {.DiNo = "01", .SendAll = "Y"}
                             Dim profiles = GlobalServerCalls.GetStatDedProfiles(EntryPoint._MySocketProxy, parms, EntryPoint._MySocketProxy.ServerDataType)
                             Assert.Equal({"PERS01", "PERS02", "STRS01"}, profiles.Select(Function(p) Trim(p.SPNo)).ToArray())
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    Private Shared Sub SendKeysTo(ByVal frm As Form, ByVal key As Keys)
        ' Invokes the non-public Control.OnKeyDown by reflection, so the form's own key handling
        ' runs directly without a window message.
        Dim m As Reflection.MethodInfo = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        m.Invoke(frm, {New KeyEventArgs(key)})
    End Sub

    <Fact>
    Public Sub AFavoritesFileHoldingAnotherTypeIsNotRead()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim folder As String = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser
                             EntryPoint._mainForm.Close()
                             Application.DoEvents()
                             Dim saved As New FavoritesManager()
                             saved.FavoriteNodes.Add(New NotAFavorite())
                             ' Writes FavoritesManager.rve in the user folder's Data subfolder
                             ' with BinaryFormatter. This is the file the following start is
                             ' expected to read.
                             Using fs As FileStream = File.Create(Path.Combine(folder, "Data", "FavoritesManager.rve"))
                                 Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(fs, saved)
                             End Using
                             ' Serializing does not set the flag, but it is shared across the test
                             ' run. Resetting it here means only a read during the next start can
                             ' set it.
                             NotAFavorite.Made = False
                             TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser = folder
                             ProgramHost.StartProgram(folder)
                             Assert.False(NotAFavorite.Made)
                             Assert.Empty(EntryPoint._mainForm._Favorites.FavoriteNodes)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>A type the favorites are never saved with; it notes when a read makes one.</summary>
    <Serializable>
    Private Class NotAFavorite
        Implements Runtime.Serialization.IDeserializationCallback
        ''' <summary>
        ''' Shared so the test can inspect it after the object made by a read is out of reach.
        ''' </summary>
        Public Shared Made As Boolean

        ''' <summary>
        ''' The formatter calls this once the object graph is complete, so the flag goes up only if
        ''' a NotAFavorite was actually rebuilt.
        ''' </summary>
        Public Sub OnDeserialization(ByVal sender As Object) Implements Runtime.Serialization.IDeserializationCallback.OnDeserialization
            Made = True
        End Sub
    End Class
End Class
