Imports SolteZa
Imports TELTANORSystem.TELTANORNetBase

''' <summary>The XPIR records of the selected employee over the stand-in web API.</summary>
Public Class XpirTests

    ''' <summary>Starts the program on a fresh copy of the web API's seed records and opens the XPIR node for GARCIA.</summary>
    Private Function OpenXPIR(Optional ByVal user As String = Nothing) As frmXPIR00
        ' Each call gets a new folder named by a 32-digit GUID, so records saved by one test never
        ' reach another test's data.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "SolteZaTests", Guid.NewGuid().ToString("N"), "WebApiData")
        Directory.CreateDirectory(folder)
        ' Only seed files whose names start with XPIR and end in .json are copied, and File.Copy
        ' never overwrites, which holds here because the folder was just created and is empty.
        For Each f As String In Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ServerSeed"), "XPIR*.json")
            File.Copy(f, Path.Combine(folder, Path.GetFileName(f)))
        Next
        ' This is set before the program starts, and the tests later read their assertions from
        ' files in this folder.
        StandIn.WebApi.DataFolder = folder
        ' Nothing passes no user name, while the read-only test passes one.
        ProgramHost.StartProgram(user:=user)
        ProgramHost.SelectEmployee("123456789")
        ' CType throws InvalidCastException if the node opens a form of any other type.
        Return CType(ProgramHost.OpenNode("XPIR"), frmXPIR00)
    End Function

    ''' <summary>
    ''' Both dates are set before the click, because the search runs on whatever the date boxes hold
    ''' at that moment.
    ''' </summary>
    Private Sub Search(ByVal frm As frmXPIR00, ByVal dateFrom As Date, ByVal dateTo As Date)
        frm.qdateDateFrom.Value = dateFrom
        frm.qdateDateTo.Value = dateTo
        frm.tsbSearch.PerformClick()
    End Sub

    Private Function Lines(ByVal frm As frmXPIR00) As List(Of String)
        ' Each row becomes its type, pay name and data joined by single spaces, for example "C NOV
        ' MONTHLY Accrual Code: ACC1". With &, a Nothing cell counts as an empty string, so an
        ' empty pay name leaves two spaces side by side.
        Return frm.grdResults.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("colType").Value & " " & r.Cells("colPayName").Value & " " & r.Cells("colData").Value)).ToList()
    End Function

    ''' <summary>The tool-strip item of this name on the form (buttons, status panels).</summary>
    Private Function Item(ByVal frm As Control, ByVal name As String) As ToolStripItem
        ' The search is depth first in Controls order. A ToolStrip is searched only through its
        ' top-level Items, and any other control is searched through its children. The result is
        ' Nothing when no item matches.
        For Each c As Control In frm.Controls
            Dim found As ToolStripItem = If(TypeOf c Is ToolStrip, CType(c, ToolStrip).Items.Cast(Of ToolStripItem)().FirstOrDefault(Function(i) i.Name = name), Item(c, name))
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Picks the row of this type, presses Change and, while the dialog is open, runs edit on it, saves and closes it; returns its status text.</summary>
    Private Function EditRow(Of T As Form)(ByVal frm As frmXPIR00, ByVal type As String, ByVal edit As Action(Of T)) As String
        ' First throws if no row has exactly this type, so the caller must search a range that
        ' holds one.
        Dim row As DataGridViewRow = frm.grdResults.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("colType").Value) = type)
        ' Moving the current cell to this row selects the record that Change acts on.
        frm.grdResults.CurrentCell = row.Cells("colData")
        Dim status As String = Nothing
        Dim dlg As T = Nothing
        ' A Windows Forms timer ticks on the UI thread whenever messages are pumped, including
        ' inside a dialog's modal loop, so it checks for the dialog every 100 ms.
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   dlg = Application.OpenForms.OfType(Of T)().FirstOrDefault()
                                   ' Until the dialog is open, the tick does nothing and the timer
                                   ' keeps polling.
                                   If dlg Is Nothing Then Return
                                   ' The timer stops before the edit, so a later tick can't run
                                   ' edit and Save a second time while the save is pumping
                                   ' messages.
                                   timer.Stop()
                                   edit(dlg)
                                   Item(dlg, "tsbSave").PerformClick()
                                   ' The status is read after Save and before Close, while the
                                   ' dialog still shows it.
                                   status = Item(dlg, "MessagePanel").Text
                                   dlg.Close()
                               End Sub
        timer.Start()
        ' The code needs Change to open the dialog and close it before PerformClick returns.
        ' Otherwise dlg is still Nothing at the Dispose below.
        frm.tsbChange.PerformClick()
        ' Close does not dispose a form shown with ShowDialog, so the dialog is disposed here.
        dlg.Dispose()
        Return status
    End Function

    <Fact>
    Public Sub SearchShowsTheHeaderAndRecordsOfTheDateRangeOrTheYear()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmXPIR00 = OpenXPIR()
                             ' November gives three rows, one each of types A, B and C.
                             Search(frm, #11/1/2026#, #11/30/2026#)
                             Dim found As List(Of String) = Lines(frm)
                             Assert.Equal(3, found.Count)
                             Assert.Contains(found, Function(l) l.StartsWith("A NOV MONTHLY Name:SAMPLE, PAT"))
                             Assert.Contains(found, Function(l) l.StartsWith("B NOV MONTHLY 11/01/26-11/30/26 JC:TCH01"))
                             Assert.Contains(found, Function(l) l.StartsWith("C NOV MONTHLY Accrual Code: ACC1"))
                             Assert.Equal("100201", frm.grdResults.Rows(0).Cells("colWarrant").Value)
                             ' With no start date, the search returns the year's five records, two
                             ' of type A and one each of B, C and D. They are compared sorted, so
                             ' the grid order does not matter.
                             frm.qdateDateFrom.ClearDate()
                             frm.tsbSearch.PerformClick()
                             Assert.Equal({"A", "A", "B", "C", "D"}, Lines(frm).Select(Function(l) l.Substring(0, 1)).OrderBy(Function(s) s).ToArray())
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub EachKindOfRecordIsEditedSavedAndShownAgain()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmXPIR00 = OpenXPIR()
                             ' The October to December range holds a row of each of the four
                             ' types.
                             Search(frm, #10/1/2026#, #12/31/2026#)
                             ' Three No answers are queued for dialogs raised while the four edits
                             ' below run.
                             ProgramHost.AnswerDialogs(DialogResult.No, DialogResult.No, DialogResult.No)
                             Assert.Equal("Update Successful", EditRow(Of frmXPIREditA)(frm, "A", Sub(d) d.qtxtName.Text = "SAMPLE, PATRICIA"))
                             Assert.Equal("Update Successful", EditRow(Of frmXPIREditB)(frm, "B", Sub(d) d.qtxtJobClass.Text = "TCH02"))
                             Assert.Equal("Update Successful", EditRow(Of frmXPIREditC)(frm, "C", Sub(d) d.qtxtCurrCode.Text = "ACC2"))
                             Assert.Equal("Update Successful", EditRow(Of frmXPIREditD)(frm, "D", Sub(d) d.qtxtJobStatus.Text = "T"))
                             Dim shown As List(Of String) = Lines(frm)
                             Assert.Contains(shown, Function(l) l.StartsWith("A OCT MONTHLY Name:SAMPLE, PATRICIA"))
                             Assert.Contains(shown, Function(l) l.Contains(" JC:TCH02 "))
                             Assert.Contains(shown, Function(l) l.Contains("Accrual Code: ACC2"))
                             Assert.Contains(shown, Function(l) l.StartsWith("D DEC SUPPLEMENTAL JS:T/"))
                             ' A fresh search must give exactly the lines shown after the edits,
                             ' so the new values come back from storage and not only from the
                             ' grid.
                             frm.tsbSearch.PerformClick()
                             Assert.Equal(shown, Lines(frm))
                             ' The stored B records hold the new job class and HRUSER, the name
                             ' that appears when no user is passed to OpenXPIR.
                             Dim stored As String = File.ReadAllText(Path.Combine(StandIn.WebApi.DataFolder, "XPIRB.json"))
                             Assert.Contains("TCH02", stored)
                             Assert.Contains("HRUSER", stored)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub ASaveOfARecordNoLongerThereShowsTheRefusal()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmXPIR00 = OpenXPIR()
                             Search(frm, #11/1/2026#, #11/30/2026#)
                             ProgramHost.AnswerDialogs(DialogResult.No)
                             ' The invalid amount is refused with a message, and the file still
                             ' holds 412.5, so nothing was written.
                             Assert.Equal("Amount is not a valid number", EditRow(Of frmXPIREditC)(frm, "C", Sub(d) d.qtxtAmount.Text = "4x2.50"))
                             Assert.Contains("412.5", File.ReadAllText(Path.Combine(StandIn.WebApi.DataFolder, "XPIRC.json")))
                             ' "[]" leaves the file with no records, while the grid still shows
                             ' the C row.
                             File.WriteAllText(Path.Combine(StandIn.WebApi.DataFolder, "XPIRC.json"), "[]")
                             ProgramHost.AnswerDialogs(DialogResult.No)
                             Dim status As String = EditRow(Of frmXPIREditC)(frm, "C", Sub(d) d.qtxtAmount.Text = "500.00")
                             Assert.StartsWith("404 Not Found: no XPIRC record", status)
                             ' After the refused save, the grid keeps the old amount in its padded
                             ' form.
                             Assert.Contains("Accrual Code: ACC1 Amount:    412.50", Lines(frm).First(Function(l) l.StartsWith("C")))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub GridOutputPrintAndEmployeeNavigation()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmXPIR00 = OpenXPIR()
                             Search(frm, #11/1/2026#, #11/30/2026#)
                             ' The output folder comes from the app settings and is made a full
                             ' path, so the file paths can be compared.
                             Dim folder As String = Path.GetFullPath(Configuration.ConfigurationManager.AppSettings("PrintOutputFolder"))
                             Dim before As Date = Now
                             frm.tsbOutputGrid.PerformClick()
                             frm.tsbPrintForm.PerformClick()
                             ' Files written up to two seconds before the clicks are kept, to
                             ' allow for coarse file times, and they are sorted newest first.
                             Dim written = Directory.GetFiles(folder).Where(Function(f) File.GetLastWriteTime(f) >= before.AddSeconds(-2)).OrderByDescending(Function(f) File.GetLastWriteTime(f)).ToList()
                             Assert.Contains("Accrual Code: ACC1", File.ReadAllText(written.First(Function(f) f.EndsWith(".txt"))))
                             Assert.Contains(written, Function(f) Path.GetFileName(f).StartsWith("frmXPIR00_") AndAlso f.EndsWith(".png"))
                             ' The search by External Ref loads the employees that the navigation
                             ' buttons step through.
                             ProgramHost.Search("External Ref", "1002")
                             frm.tsbNext.PerformClick()
                             Assert.Equal("987654321", frm.CurrentEmployee.SSN)
                             ' Substring(0, 29) keeps the first 29 characters, which is exactly
                             ' the length of the expected line, and it throws on any shorter line.
                             ' The second employee has a single row of type A.
                             Assert.Equal({"A NOV MONTHLY Name:OTHER, LEE"}, Lines(frm).Select(Function(l) l.Substring(0, 29)).ToArray())
                             frm.tsbFirst.PerformClick()
                             Assert.Equal(3, Lines(frm).Count)
                             ' Last and then Previous land on the first employee again, as they do
                             ' when the search result holds two employees.
                             frm.tsbLast.PerformClick()
                             frm.tsbPrevious.PerformClick()
                             Assert.Equal("123456789", frm.CurrentEmployee.SSN)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AReadOnlyUserCannotSaveARecord()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmXPIR00 = OpenXPIR("HRVIEW")
                             Search(frm, #11/1/2026#, #11/30/2026#)
                             Dim saveEnabled As New List(Of Boolean)
                             ' Each edit only records whether Save is enabled, and the returned
                             ' status is not used.
                             EditRow(Of frmXPIREditA)(frm, "A", Sub(d) saveEnabled.Add(d.tsbSave.Enabled))
                             EditRow(Of frmXPIREditB)(frm, "B", Sub(d) saveEnabled.Add(d.tsbSave.Enabled))
                             Assert.Equal({False, False}, saveEnabled.ToArray())
                             ' The seed name is still in the file, so nothing was stored for the
                             ' read-only user.
                             Assert.Contains("SAMPLE, PAT", File.ReadAllText(Path.Combine(StandIn.WebApi.DataFolder, "XPIRA.json")))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AWebApiAddressNotSetIsRefusedAtTheStart()
        ' The address is a shared value, so it is restored in Finally even when an assertion
        ' fails.
        Dim saved As String = TELTANORClass.WEBAPIURL
        Try
            TELTANORClass.WEBAPIURL = "not set"
            ProgramHost.OnUI(Sub()
                                 ' The OK answer is queued before the start, because the refusal
                                 ' dialog appears while the program starts.
                                 ProgramHost.AnswerDialogs(DialogResult.OK)
                                 ProgramHost.StartProgram()
                                 ' DoEvents runs the queued UI work before the dialog texts are
                                 ' read.
                                 Application.DoEvents()
                                 ' Single also requires that exactly one dialog was raised.
                                 Assert.Contains("Failed login to the API", ProgramHost.DialogTexts.Single())
                                 Assert.Contains("WEBAPIURL: not set", ProgramHost.DialogTexts.Single())
                                 ProgramHost.CloseProgram()
                             End Sub)
        Finally
            TELTANORClass.WEBAPIURL = saved
        End Try
    End Sub
End Class
