Imports SolteZa

''' <summary>PERS and STRS payroll loads, load history, pre-list and final reports, recent jobs, printing.</summary>
Public Class PayrollLoadTests

    ''' <summary>Runs act on the next visible form of type T (a modal dialog included) once it has opened.</summary>
    Friend Shared Sub WhenOpen(Of T As Form)(ByVal act As Action(Of T), Optional ByVal which As Func(Of T, Boolean) = Nothing)
        ' The WinForms timer checks every 50 ms on the UI thread and ticks whenever messages are
        ' pumped, including inside a modal dialog's own message loop. So the handler must be
        ' registered before the call that shows the dialog, because that call blocks until the
        ' dialog closes.
        Dim tmr As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 ' Hidden forms are skipped, so a form that is created but not yet
                                 ' shown is not taken; the optional which filter narrows the match
                                 ' further, and the first visible match wins.
                                 Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso (which Is Nothing OrElse which(x)))
                                 If f Is Nothing Then Return
                                 ' The timer stops before act runs, because act often clicks a
                                 ' button that blocks in turn; a later tick must not act on the
                                 ' same form twice. The timer is stopped here and never disposed.
                                 tmr.Stop()
                                 act(f)
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>Answers the next Open file dialog with this file, as a user typing its name and pressing Open.</summary>
    Friend Shared Sub PickFile(ByVal fileName As String)
        ' Matches a form from the WinForms assembly captioned "Open", fills its first empty
        ' ComboBox of exactly that type (subclasses are excluded), then clicks its "Open" button;
        ' each First throws if no such control exists.
        WhenOpen(Of Form)(Sub(f)
                              f.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = fileName
                              f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                          End Sub, Function(f) f.GetType().Assembly Is GetType(Form).Assembly AndAlso f.Text = "Open")
    End Sub

    ''' <summary>Runs body on the UI thread between the program's start (with no jobs of an earlier start) and its close, even when it fails.</summary>
    Friend Shared Sub Run(ByVal body As Action, Optional ByVal user As String = Nothing)
        ' OnUI puts the whole run on the UI thread that the forms need. Job history is cleared
        ' before the start, so checks on _JobHistory.Last() see only this run's jobs, and Finally
        ' closes the program even when an assertion throws, so the next test starts fresh.
        ProgramHost.OnUI(Sub()
                             Try
                                 EntryPoint._JobHistory.Clear()
                                 ProgramHost.StartProgram(user:=user)
                                 body()
                             Finally
                                 ProgramHost.CloseProgram()
                             End Try
                         End Sub)
    End Sub

    ''' <summary>Clicks a menu item or button as a user can: only while it is enabled.</summary>
    Friend Shared Sub Click(ByVal item As ToolStripItem)
        ' Asserting Enabled first makes a disabled item fail the test under its own name instead
        ' of taking a click that a user could never make.
        Assert.True(item.Enabled, item.Name & " is disabled")
        item.PerformClick()
    End Sub

    ''' <summary>
    ''' Pumps messages until the condition holds or 20 seconds pass; running out of time is not an
    ''' error here, so the caller's next assertions are what fail. The 5 ms sleep keeps the loop
    ''' from spinning flat out.
    ''' </summary>
    Friend Shared Sub Pump(ByVal until As Func(Of Boolean))
        Dim limit As Date = Now.AddSeconds(20)
        Do Until until() OrElse Now > limit
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
    End Sub

    ''' <summary>
    ''' Each string in the server's JOBLOG table is one submitted job, so tests use Single to
    ''' require exactly one job and Empty to require none.
    ''' </summary>
    Private Shared Function Jobs() As List(Of String)
        Return EntryPoint._HRServer.Table("JOBLOG")
    End Function

    <Fact>
    Public Sub PersLoadTakesHistoryFilesAndReloadsOnlyThePickedLoggedOnes()
        Run(Sub()
                Dim frm As frmPERSLoad = CType(ProgramHost.OpenNode("PERSLOAD"), frmPERSLoad)
                frm.qtxtYear.Text = "2026"
                ' With year 2026, this month index gives a period whose status ends in "Open";
                ' index 9 in the closed-period test gives "Closed".
                frm.qcboMonth.SelectedIndex = 10
                Pump(Function() frm.lblStatus.Text.EndsWith("Open"))
                ' The history search dialog is modal, so its answer is queued before the search
                ' click. Searching the From–To range, selecting all rows and returning fills the
                ' load form's payroll history fields.
                WhenOpen(Of frmSearchPERSLoadHistory)(Sub(s)
                                                          s.qtbFrom.Text = "11012026"
                                                          s.qtbTo.Text = "11302026"
                                                          Click(s.tsbSearch)
                                                          Click(s.tsbSelectAll)
                                                          Click(s.tsbReturn)
                                                      End Sub)
                Click(frm.tsbSearch)
                ' The first history field receives the date found by the search.
                Assert.Equal("11012026", frm.qtbPayHist01.Text)
                ' The second field is given a date that the search did not return, so the job can
                ' be checked for which dates it carries.
                frm.qtbPayHist02.Text = "11152026"
                Dim offered As Integer = 0
                ' The verify dialog lists files that have already been logged. Returning without
                ' selecting any row leaves the offered file out of the job, which the
                ' DoesNotContain check on the first date confirms. The row count is checked only
                ' after the submit returns.
                WhenOpen(Of frmPERSorSTRSLoadVerifyFiles)(Sub(v)
                                                              offered = v.qgRecs.RowCount
                                                              Click(v.tsbReturn)
                                                          End Sub)
                ' Message boxes raised by the submit are answered OK in advance so they do not
                ' block, and their texts are collected in DialogTexts.
                ProgramHost.AnswerDialogs(DialogResult.OK)
                Click(frm.tsbSubmit)
                Assert.Equal(1, offered)
                ' Single also proves that the job-number message was the only dialog raised.
                Assert.Equal("Job Number:#J1001", ProgramHost.DialogTexts.Single())
                Dim job As String = Jobs().Single()
                Assert.Contains("rca120st.!pjsch.!pact", job)
                Assert.Contains("11152026", job)
                Assert.DoesNotContain("11012026", job)
                Assert.Contains("rca120st", EntryPoint.JobScriptForm.RichText)
                ' A load log row is written for the date that was newly loaded.
                Assert.Contains(EntryPoint._HRServer.Table("LOADLOG"), Function(r) r.StartsWith("PA11152026PERS LOAD"))
                Assert.Equal("rca120st", EntryPoint._JobHistory.Last().StreamFile)
                ' A successful submit closes the load form.
                Assert.False(frm.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub StrsLoadReloadsALoggedFileWhenPickedAndShowsTheScript()
        Run(Sub()
                Dim frm As frmSTRSLoad = CType(ProgramHost.OpenNode("STRSLOAD"), frmSTRSLoad)
                ' Waits until the form has finished showing the reporting period status before
                ' history is searched.
                Pump(Function() frm.lblStatus.Text.StartsWith("Reporting Period Status:"))
                WhenOpen(Of frmSearchSTRSLoadHistory)(Sub(s)
                                                          s.qtbFrom.Text = "11012026"
                                                          s.qtbTo.Text = "11012026"
                                                          Click(s.tsbSearch)
                                                          Click(s.tsbSelectAll)
                                                          Click(s.tsbReturn)
                                                      End Sub)
                Click(frm.tsbSearch)
                Assert.Equal("11012026", frm.qtbPayHist01.Text)
                ' Unlike the PERS test, every offered logged file is selected here, so the
                ' already-logged date is reloaded and appears in the job.
                WhenOpen(Of frmPERSorSTRSLoadVerifyFiles)(Sub(v)
                                                              Click(v.tsbSelectAll)
                                                              Click(v.tsbReturn)
                                                          End Sub)
                ProgramHost.AnswerDialogs(DialogResult.OK)
                Click(frm.tsbSubmit)
                ' StartsWith is used because the message may carry more text after the job number.
                Assert.StartsWith("Job Number:#J1001", ProgramHost.DialogTexts.Single())
                Assert.Contains("rca110st.!pjsch.!pact", Jobs().Single())
                Assert.Contains("11012026", Jobs().Single())
                Assert.Contains("!STREAM rca110st", EntryPoint.JobScriptForm.RichText)
                End Sub)
    End Sub

    <Fact>
    Public Sub StrsInterimFinalSubmitsForTheChosenDistrictAndVersionAndIsListedInRecentJobs()
        Run(Sub()
                Dim frm As frmPERSSTRSPreListandFinal = CType(ProgramHost.OpenNode("CARTIFS"), frmPERSSTRSPreListandFinal)
                ' The CARTIFS node opens the shared pre-list/final form in its STRS interim final
                ' mode.
                Assert.Equal(frmPERSSTRSPreListandFinal.eLaunchType.STRS_INTERIM_FINAL, frm.LaunchType)
                Pump(Function() frm.lblStatus.Text.StartsWith("Reporting Period Status:"))
                frm.cboDistricts.Text = "01"
                frm.qtbInterimFileVersion.Text = "a"
                ProgramHost.AnswerDialogs(DialogResult.OK)
                Click(frm.tsbSubmit)
                Assert.Equal("Job Number: #J1001", ProgramHost.DialogTexts.Single())
                Dim job As String = Jobs().Single()
                Assert.Contains("rca311st.!pjsch.!pact", job)
                ' The version is typed as lowercase "a" but the job line ends in "A", so the
                ' version is sent uppercased.
                Assert.EndsWith("A", job.TrimEnd())
                Click(frm.ViewJobScriptToolStripMenuItem)
                Assert.True(EntryPoint.JobScriptForm.Visible)
                Assert.Contains("!STREAM rca311st", EntryPoint.JobScriptForm.RichText)
                ' Recent jobs opens a form whose first grid row is the job just submitted.
                Click(frm.tsmRecentJobs)
                Dim grid As DataGridView = Application.OpenForms.OfType(Of frmRecentJobs)().Single().grdJobs
                Assert.Equal("#J1001", grid.Rows(0).Cells("JobNumber").Value)
                Assert.Equal("rca311st", grid.Rows(0).Cells("StreamFile").Value)
                End Sub)
    End Sub

    <Fact>
    Public Sub AClosedPeriodIsRefusedAndNothingIsSubmitted()
        Run(Sub()
                Dim frm As frmPERSLoad = CType(ProgramHost.OpenNode("PERSLOAD"), frmPERSLoad)
                frm.qtxtYear.Text = "2026"
                frm.qcboMonth.SelectedIndex = 9
                Pump(Function() frm.lblStatus.Text.EndsWith("Closed"))
                ' Only the first history field is filled, so the refusal comes from the period
                ' status and not from missing files.
                frm.qtbPayHist01.Text = "11152026"
                ProgramHost.AnswerDialogs(DialogResult.OK)
                Click(frm.tsbSubmit)
                ' Single proves the refusal was the only message, and the empty job log proves
                ' nothing was submitted.
                Assert.Equal("Unable to continue because this Reporting Period isn't open", ProgramHost.DialogTexts.Single())
                Assert.Empty(Jobs())
                End Sub)
    End Sub

    <Fact>
    Public Sub AMissingPayrollFileStopsTheLoad()
        Run(Sub()
                Dim frm As frmSTRSLoad = CType(ProgramHost.OpenNode("STRSLOAD"), frmSTRSLoad)
                Pump(Function() frm.lblStatus.Text.StartsWith("Reporting Period Status:"))
                frm.qtbPayHist01.Text = "11152026"
                ' A second date for which no payroll file exists makes the file check fail for the
                ' whole load.
                frm.qtbPayHist02.Text = "01012099"
                ProgramHost.AnswerDialogs(DialogResult.OK)
                Click(frm.tsbSubmit)
                Assert.StartsWith("No files or one or more files were not found.", ProgramHost.DialogTexts.Single())
                Assert.Empty(Jobs())
                ' Unlike a successful load, a failed file check leaves the form open.
                Assert.True(frm.Visible)
                End Sub)
    End Sub

    <Fact>
    Public Sub AnInterimFinalWithoutAVersionIsRefused()
        Run(Sub()
                ' No district or version is entered before submitting, so the version check is the
                ' first to refuse.
                Dim frm As frmPERSSTRSPreListandFinal = CType(ProgramHost.OpenNode("CARTIFP"), frmPERSSTRSPreListandFinal)
                Pump(Function() frm.lblStatus.Text.StartsWith("Reporting Period Status:"))
                ProgramHost.AnswerDialogs(DialogResult.OK)
                Click(frm.tsbSubmit)
                Assert.Equal("The Interim file version is required", ProgramHost.DialogTexts.Single())
                Assert.Empty(Jobs())
                End Sub)
    End Sub

    <Fact>
    Public Sub EachLoadFormPrints()
        Run(Sub()
                ' Printing writes one file into the Print folder under the current directory, so
                ' each form is checked by comparing the file count before and after its print.
                Dim folder As String = Path.Combine(Environment.CurrentDirectory, "Print")
                For Each node As String In {"PERSLOAD", "STRSLOAD", "PERSLHIST", "STRSLHIST", "CARTPLS"}
                    Dim frm As Form = ProgramHost.OpenNode(node)
                    ' A count of 0 is used when the folder does not exist yet, since the first
                    ' print creates it.
                    Dim before As Integer = If(Directory.Exists(folder), Directory.GetFiles(folder).Length, 0)
                    ' Each form's print button is found by name across all of its tool strips;
                    ' First throws if the form lacks one.
                    CType(frm.Controls.OfType(Of ToolStrip)().SelectMany(Function(t) t.Items.OfType(Of ToolStripButton)()).First(Function(b) b.Name = "tsbPrintForm"), ToolStripButton).PerformClick()
                    Assert.True(Directory.GetFiles(folder).Length = before + 1, node & " did not print")
                    frm.Close()
                Next
                End Sub)
    End Sub
End Class
