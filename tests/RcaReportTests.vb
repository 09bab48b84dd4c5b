Imports System.Reflection
Imports SolteZa

''' <summary>The RCA report requests, each opened from its tree node and submitted to the stand-in.</summary>
Public Class RcaReportTests

#Region "Helpers"
    ''' <summary>Starts the program with no jobs in its history, opens the node and runs body on its form.</summary>
    Private Shared Sub WithReport(Of T As Form)(ByVal id As String, ByVal body As Action(Of T))
        ' Everything, including the program start and the final close, runs inside the delegate
        ' given to ProgramHost.OnUI, so the body's form access and its assertions happen within
        ' that same call.
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ' The history is cleared after the program starts, so Recent Jobs can
                             ' only list jobs this test submits, and row 0 of its grid can be
                             ' compared with the job just launched.
                             EntryPoint._JobHistory.Clear()
                             Try
                                 ' The node's form is cast to T, so a node that opens a different
                                 ' form type fails with an InvalidCastException before body runs.
                                 body(CType(ProgramHost.OpenNode(id), T))
                             Finally
                                 ' Closing in Finally means a failed assertion inside body still
                                 ' shuts the program down before the next test starts it again.
                                 ProgramHost.CloseProgram()
                             End Try
                         End Sub)
    End Sub

    Private Shared Sub Click(ByVal frm As Form, ByVal item As String)
        ' The item is looked up by name as a property of the form's runtime type, public or not,
        ' and then clicked. A name with no such property makes GetProperty return Nothing, and
        ' GetValue then throws. A property that is not a ToolStripItem fails the cast.
        CType(frm.GetType().GetProperty(item, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(frm), ToolStripItem).PerformClick()
    End Sub

    Private Shared Function Jobs() As List(Of String)
        ' Each logged job is one string in the JOBLOG table. The helpers below slice that string
        ' by position: the job number, the stream name at column 25 and the request text from
        ' column 33 onward.
        Return EntryPoint._HRServer.Table("JOBLOG")
    End Function

    ''' <summary>
    ''' Submits; the job number comes back in the launch message, the request is in the job log, the
    ''' script shows in the viewer and Recent Jobs lists the job.
    ''' </summary>
    Private Shared Sub AssertSubmitted(ByVal frm As Form, ByVal stream As String, ByVal ParamArray inRequest() As String)
        ' frmRCA340 names its Submit button and View Job item differently from the other RCA
        ' forms, so the item names chosen below depend on this check.
        Dim is340 As Boolean = TypeOf frm Is frmRCA340
        ' The dialog answer is set before the click so that it is in effect while Submit runs and
        ' reports the launch.
        ProgramHost.AnswerDialogs(DialogResult.OK)
        Click(frm, If(is340, "tsbSubmit", "tlStrpBttnSubmit"))
        ' Last takes the most recently logged job, which is the one this Submit added, even when
        ' an earlier call in the same test already logged a job.
        Dim job As String = Jobs().Last()
        ' The job number is the first ten characters with padding trimmed. That trimmed number is
        ' what the launch message, the script line and the Recent Jobs row are each compared
        ' against.
        Dim jobNo As String = Trim(Left(job, 10))
        Assert.Contains("Job launched: " & jobNo, ProgramHost.DialogTexts)
        ' Columns 25 to 32 of the log line must hold exactly the eight-character stream name, for
        ' example "RCA610ST".
        Assert.Equal(stream, Mid(job, 25, 8))
        For Each s As String In inRequest
            ' Each expected fragment only has to appear somewhere in the request text after the
            ' stream, so the tests can check a field without spelling out the whole request.
            Assert.Contains(s, Mid(job, 33))
        Next
        ' The job script viewer must show a "!JOB stream,jobnumber" line for the job just
        ' launched.
        Click(frm, If(is340, "tsmViewJob", "ViewJobScriptToolStripMenuItem"))
        Assert.Contains("!JOB " & stream & "," & jobNo, EntryPoint.JobScriptForm.RichText)
        Click(frm, "tsmRecentJobs")
        ' Single fails unless exactly one Recent Jobs form is open and it holds exactly one grid.
        ' A second Recent Jobs window left open by an earlier call would therefore fail this
        ' check.
        Dim grid As DataGridView = Application.OpenForms.OfType(Of frmRecentJobs)().Single().Controls.OfType(Of DataGridView)().Single()
        ' Row 0 of the grid's data source must be the job just launched, so the list is expected
        ' to show the newest job first.
        Assert.Equal(jobNo, CType(grid.DataSource, IList(Of EntryPoint.JobHistoryEntry))(0).JobNumber)
    End Sub

    ''' <summary>Submit is refused with the form's message in its status strip, and nothing is sent.</summary>
    Private Shared Sub AssertRefused(ByVal frm As Form, ByVal message As String)
        ' The job count is taken before the click. An unchanged count afterwards is how "nothing
        ' is sent" is proven.
        Dim n As Integer = Jobs().Count
        ' The button name used here is the one the non-RCA340 forms use, so this helper is not
        ' used with frmRCA340.
        Click(frm, "tlStrpBttnSubmit")
        Assert.Equal(n, Jobs().Count)
        ' The text of every item in every status strip that sits directly on the form is joined
        ' with "|". The expected message then only has to appear inside one of those texts, not
        ' match it exactly.
        Assert.Contains(message, String.Join("|", frm.Controls.OfType(Of StatusStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).Select(Function(i) i.Text)))
    End Sub
#End Region

    <Fact>
    Public Sub RCA610_CommentListGoesThroughTheJobLauncher()
        WithReport(Of frmEmployeeCommentList_RCA610)("RCA610", Sub(f)
                                                                    f.RCA610.mskSSN1.Text = "12345"
                                                                    ' Five digits is refused. After setting nine digits,
                                                                    ' the same form is then expected to submit and carry
                                                                    ' the SSN in its request.
                                                                    AssertRefused(f, "must have 9 digits")
                                                                    f.RCA610.mskSSN1.Text = "123456789"
                                                                    AssertSubmitted(f, "RCA610ST", "123456789")
                                                                End Sub)
    End Sub

    <Fact>
    Public Sub RCA620_ControlListRefusesToBeforeFrom()
        WithReport(Of frmEmployeeControlList_RCA620)("RCA620", Sub(f)
                                                                   ' From is 3/1/2026 and To is 2/1/2026, one month
                                                                   ' earlier, which triggers the refusal. Moving To to
                                                                   ' 4/1/2026 lets the job go, and the From date
                                                                   ' appears in the request as "03012026".
                                                                   f.RCA620.qdpRetFrom.DateOnScreen = #3/1/2026#
                                                                   f.RCA620.qdpRetTo.DateOnScreen = #2/1/2026#
                                                                   AssertRefused(f, "'To' date cannot be earlier")
                                                                   f.RCA620.qdpRetTo.DateOnScreen = #4/1/2026#
                                                                   AssertSubmitted(f, "RCA620ST", "03012026")
                                                               End Sub)
    End Sub

    <Fact>
    Public Sub RCA630_MissingFromControlRefusesWithoutSort()
        WithReport(Of frmRCA630)("RCA630", Sub(f)
                                               ' SelectedIndex -1 leaves no sort option chosen,
                                               ' which is the refused case. Index 1 is then picked
                                               ' before the name "MISSING" is entered and
                                               ' submitted.
                                               f.RCA630.qcboSortBy.SelectedIndex = -1
                                               AssertRefused(f, "You must select the Sort Option.")
                                               f.RCA630.qcboSortBy.SelectedIndex = 1
                                               f.RCA630.qtxtReportName.Text = "MISSING"
                                               AssertSubmitted(f, "RCA630ST", "MISSING")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA640_HostSubmitsThresholdsAndRefusesAShortSSN()
        WithReport(Of frmRCA640)("RCA640", Sub(f)
                                               f.RCA640.mskSSN2.Text = "98765"
                                               AssertRefused(f, "must have 9 digits")
                                               f.RCA640.mskSSN2.Text = "987654321"
                                               f.RCA640.qtbDays.Text = "20"
                                               ' Days "20" is expected in the request zero-padded
                                               ' to eight digits as "00000020", alongside the
                                               ' nine-digit SSN.
                                               AssertSubmitted(f, "RCA640ST", "00000020", "987654321")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA650_SubstituteListPresetClearAndPrint()
        WithReport(Of frmRCA650)("RCA650", Sub(f)
                                               f.RCA650.qtxtReportName.Text = "SUBS"
                                               f.RCA650.mskSSN1.Text = "123456789"
                                               ' Save, Clear and Retrieve act as a round trip. The
                                               ' concatenated name and SSN go from "SUBS123456789"
                                               ' to empty and back again.
                                               Click(f, "tlStrpBttnSave")
                                               Click(f, "tlStrpBttnClear")
                                               Assert.Equal("", f.RCA650.qtxtReportName.Text & f.RCA650.mskSSN1.Text)
                                               Click(f, "tlStrpBttnRetrieve")
                                               Assert.Equal("SUBS123456789", f.RCA650.qtxtReportName.Text & f.RCA650.mskSSN1.Text)
                                               ' The print count is taken before the click, so the
                                               ' assertion after the click proves that exactly one
                                               ' new frmRCA650 file was written.
                                               Dim printed As Integer = PrintFiles("frmRCA650")
                                               Click(f, "tlStrpBttnPrtScreen")
                                               Assert.Equal(printed + 1, PrintFiles("frmRCA650"))
                                               f.RCA650.qcboSortBy.SelectedIndex = -1
                                               ' Save is clicked with no sort chosen. The refusal
                                               ' is then checked through AssertRefused, which
                                               ' clicks Submit itself and confirms that no job was
                                               ' logged.
                                               Click(f, "tlStrpBttnSave")
                                               AssertRefused(f, "You must select the Sort Option.")
                                               f.RCA650.qcboSortBy.SelectedIndex = 0
                                               AssertSubmitted(f, "RCA650ST", "SUBS", "123456789")
                                           End Sub)
    End Sub

    Private Shared Function PrintFiles(ByVal name As String) As Integer
        Dim folder As String = Path.Combine(Environment.CurrentDirectory, "Print")
        ' Files are counted by the "name_" prefix in a Print folder under the current directory. A
        ' missing folder counts as 0, so the first print of a run is measured from zero.
        Return If(Directory.Exists(folder), Directory.GetFiles(folder, name & "_*").Length, 0)
    End Function

    <Fact>
    Public Sub RCA660_STRSHistoryRefusesToBeforeFrom()
        WithReport(Of frmRCA660)("RCA660", Sub(f)
                                               f.RCA660.qtbReportingPeriodFrom.Text = "2605"
                                               f.RCA660.qtbReportingPeriodTo.Text = "2603"
                                               ' "2603" is earlier than "2605", so it is refused.
                                               ' The accepted To "2613" shows that this form checks
                                               ' only the order of the two periods here, not the
                                               ' month.
                                               AssertRefused(f, "Reporting Period To must not be earlier than From.")
                                               f.RCA660.qtbReportingPeriodTo.Text = "2613"
                                               AssertSubmitted(f, "RCA660ST", "2605", "2613")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA670_PERSHistoryRefusesMonth13()
        WithReport(Of frmRCA670)("RCA670", Sub(f)
                                               f.RCA670.qtbReportingPeriodFrom.Text = "2613"
                                               f.RCA670.qtbReportingPeriodTo.Text = "2612"
                                               ' The From month is the last two digits, so "2613"
                                               ' means month 13 and is refused even though To is
                                               ' set. With From "2601", From and To are expected in
                                               ' the request back to back as "26012612".
                                               AssertRefused(f, "Reporting Period From month should be 1 to 12.")
                                               f.RCA670.qtbReportingPeriodFrom.Text = "2601"
                                               AssertSubmitted(f, "RCA670ST", "26012612")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA680_HostRefusesReportedToBeforeFrom()
        WithReport(Of frmRCA680)("RCA680", Sub(f)
                                               f.RCA680.qdpReportedDateFrom.DateOnScreen = #5/1/2026#
                                               f.RCA680.qdpReportedDateTo.DateOnScreen = #4/1/2026#
                                               AssertRefused(f, "'To' date cannot be earlier")
                                               f.RCA680.qdpReportedDateTo.DateOnScreen = #5/31/2026#
                                               f.RCA680.qtbTRCode1.Text = "41"
                                               AssertSubmitted(f, "RCA680ST", "05012026", "05312026")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA681_HostNeedsTheBatch()
        WithReport(Of frmRCA681)("RCA681", Sub(f)
                                               AssertRefused(f, "You must enter the Batch #.")
                                               f.RCA681.qtbBatchNo.Text = "7"
                                               ' Batch "7" is expected right after "0003", padded
                                               ' with two spaces to three characters: "7  ".
                                               AssertSubmitted(f, "RCA681ST", "00037  ")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA710_InitAccumulatorsRefusesFromAfterTo()
        WithReport(Of frmRCA710)("RCA710", Sub(f)
                                               f.RCA710.qdpFromDatePaid.DateOnScreen = #7/1/2026#
                                               f.RCA710.qdpToDatePaid.DateOnScreen = #6/30/2026#
                                               AssertRefused(f, "'From' date must not be later than 'To' date")
                                               f.RCA710.qdpToDatePaid.DateOnScreen = #6/30/2027#
                                               AssertSubmitted(f, "RCA710ST", "07012026")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA720_ConvertMastersSubmits()
        WithReport(Of frmRCA720)("RCA720", Sub(f)
                                               f.RCA720.mskSSN1.Text = "987654321"
                                               AssertSubmitted(f, "RCA720ST", "987654321")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCAHostToolbarDrawsItsButtonsAndClosesFromIt()
        WithReport(Of frmRCA730)("RCA730", Sub(f)
                                               ' Comparing the exact type picks only a plain
                                               ' ToolStrip, so derived strips such as StatusStrip
                                               ' or MenuStrip on the same form are skipped. Single
                                               ' fails if there is not exactly one plain ToolStrip.
                                               Dim strip As ToolStrip = f.Controls.OfType(Of ToolStrip)().Single(Function(s) s.GetType() Is GetType(ToolStrip))
                                               Dim shown As New Drawing.Bitmap(strip.Width, strip.Height)
                                               strip.DrawToBitmap(shown, strip.ClientRectangle)
                                               For Each b As ToolStripItem In {f.tlStrpBttnSubmit, f.tlStrpBttnClear, f.tlStrpBttnPrtScreen, f.tlStrpBttnClose}
                                                   Dim r As Drawing.Rectangle = b.Bounds
                                                   ' A button counts as drawn when at least one pixel
                                                   ' inside its bounds has a brightness below 0.5, so a
                                                   ' button area left entirely light fails with its
                                                   ' text in the message.
                                                   Assert.True(Enumerable.Range(r.X, r.Width).SelectMany(Function(x) Enumerable.Range(r.Y, r.Height).Select(Function(y) shown.GetPixel(x, y))).Any(Function(c) c.GetBrightness() < 0.5), b.Text & " is not drawn")
                                               Next
                                               ' The click goes through GetItemAt at a point 5
                                               ' pixels inside Close's bounds, so it exercises
                                               ' hit-testing on the strip rather than the item
                                               ' directly. The form must be disposed afterwards.
                                               strip.GetItemAt(f.tlStrpBttnClose.Bounds.X + 5, f.tlStrpBttnClose.Bounds.Y + 5).PerformClick()
                                               Assert.True(f.IsDisposed)
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA730_HostNeedsTheDateRange()
        WithReport(Of frmRCA730)("RCA730", Sub(f)
                                               AssertRefused(f, "You must enter the date range.")
                                               f.RCA730.qdpRangeFrom.DateOnScreen = #1/1/2025#
                                               f.RCA730.qdpRangeTo.DateOnScreen = #12/31/2025#
                                               ' The four digits before the dates equal the length
                                               ' of what follows: 8 + 2 + 8 = 18. Each date is
                                               ' eight digits, with two spaces between them.
                                               AssertSubmitted(f, "RCA730ST", "0018" & "01012025  12312025")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA740_RolloverNeedsTheFiscalYears()
        WithReport(Of frmRCA740)("RCA740", Sub(f)
                                               ' On opening, the district name label must already
                                               ' match GetDistrictName for the selected district
                                               ' code, trimmed.
                                               Assert.Equal(modGlobal.GetDistrictName(f.RCA740.qcbDistricts.Text.Trim), f.RCA740.qlDiName.Text)
                                               AssertRefused(f, "Old Fiscal year is required")
                                               f.RCA740.qtbOldFY.Text = "26"
                                               f.RCA740.qtbNewFY.Text = "27"
                                               AssertSubmitted(f, "RCA740ST", "2627")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA810_ExceptionReportNeedsBothDates()
        WithReport(Of frmRCA810)("RCA810", Sub(f)
                                               f.RCA810.qdpCommentDateFrom.DateOnScreen = #1/1/2026#
                                               AssertRefused(f, "If one date is entered, so should the other.")
                                               f.RCA810.qdpCommentDateTo.DateOnScreen = #1/31/2026#
                                               AssertSubmitted(f, "RCA810ST", "01012026")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA820_STRSTapeLoadNeedsTheYear()
        WithReport(Of frmRCA820)("RCA820", Sub(f)
                                               f.RCA820.qtxtYear.Text = ""
                                               AssertRefused(f, "A year is required")
                                               f.RCA820.qtxtYear.Text = "26"
                                               ' Year "26" is expected in the request as "0126".
                                               ' After Submit, the year box itself must read
                                               ' "2026".
                                               AssertSubmitted(f, "RCA820ST", "0126")
                                               Assert.Equal("2026", f.RCA820.qtxtYear.Text)
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA825_PERSTapeLoadRefusesMonth97()
        WithReport(Of frmRCA825)("RCA825", Sub(f)
                                               f.RCA825.qtbYear.Text = "2026"
                                               f.RCA825.qtbMonth.Text = "97"
                                               ' Month "97" is refused with the 01 to 96 message,
                                               ' while "13" is accepted and sent after the year as
                                               ' "202613". So months above 12 are valid for this
                                               ' form.
                                               AssertRefused(f, "Enter a month between 01 and 96")
                                               f.RCA825.qtbMonth.Text = "13"
                                               AssertSubmitted(f, "RCA825ST", "202613")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA900_CreateControlRecordsRefusesADuplicateCode()
        WithReport(Of frmRCA900)("RCA900", Sub(f)
                                               f.RCA900.ucRetSys1.qtbRetSys1.Text = "1"
                                               f.RCA900.ucRetSys1.qtbRetSys2.Text = "1"
                                               ' The same code "1" in both boxes is refused. Codes
                                               ' "1" and "2" are expected in the request each
                                               ' padded to two digits, as "0102".
                                               AssertRefused(f, "duplicate entry")
                                               f.RCA900.ucRetSys1.qtbRetSys2.Text = "2"
                                               AssertSubmitted(f, "RCA900ST", "0102")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA340_CalPERSXmlForAClosedPeriod()
        WithReport(Of frmRCA340)("RCA340", Sub(f)
                                               ChoosePeriod(f, "2025", 5)
                                               Assert.Equal("Reporting Period Status: Closed", f.lblStatus.Text)
                                               ' Report type index 0 and index 1 are submitted in
                                               ' turn on the same closed period, so two jobs are
                                               ' logged. Each AssertSubmitted reads the latest job
                                               ' with Last.
                                               f.qcboReportType.SelectedIndex = 0
                                               AssertSubmitted(f, "RCA340ST", "0038" & "12506")
                                               f.qcboReportType.SelectedIndex = 1
                                               AssertSubmitted(f, "RCA340ST", "0038" & "22506NN")
                                           End Sub)
    End Sub

    <Fact>
    Public Sub RCA340_AnOpenPeriodCannotBeSubmitted()
        WithReport(Of frmRCA340)("RCA340", Sub(f)
                                               ' In this test's data, month index 6 of 2025 reports
                                               ' Open and index 5 reports Closed. On an Open
                                               ' period, Submit is expected to be disabled.
                                               ChoosePeriod(f, "2025", 6)
                                               Assert.Equal("Reporting Period Status: Open", f.lblStatus.Text)
                                               Assert.False(f.tsbSubmit.Enabled)
                                               ChoosePeriod(f, "2025", 5)
                                               ' The year is changed to 2026 without waiting for a
                                               ' new status. Submit is then clicked with dialogs
                                               ' answered OK, and the job log must stay empty.
                                               f.qtxtYear.Text = "2026"
                                               ProgramHost.AnswerDialogs(DialogResult.OK)
                                               Click(f, "tsbSubmit")
                                               Assert.Empty(Jobs())
                                           End Sub)
    End Sub

    ''' <summary>Enters the year and month as a user does and waits for the period's status.</summary>
    Private Shared Sub ChoosePeriod(ByVal f As frmRCA340, ByVal year As String, ByVal monthIndex As Integer)
        f.qtxtYear.Text = year
        f.qcboMonth.SelectedIndex = monthIndex
        ' The status is polled for up to ten seconds, pumping messages with DoEvents so its update
        ' can run. A timeout does not fail here. The caller's status assertion fails instead.
        Dim until As Date = Now.AddSeconds(10)
        ' The loop also ends at once if the label already starts with the prefix from an earlier
        ' choice, so a second call may return before the new status arrives.
        Do While Not f.lblStatus.Text.StartsWith("Reporting Period Status: ") AndAlso Now < until
            Application.DoEvents()
        Loop
    End Sub

    <Fact>
    Public Sub CodesSetBeforeTheirBoxesAreFirstShownStay()
        ProgramHost.OnUI(Sub()
                             Dim comments As New ucCommentTypes()
                             ' The codes are set before the controls have a parent or have been
                             ' shown, and they must survive the first show and the message pump.
                             comments.SetValues({"A1", "B2"})
                             Dim pay As New ucPayCodes()
                             pay.SetValues({"07", "12"})
                             Using host As New Form()
                                 host.Controls.Add(comments)
                                 host.Controls.Add(pay)
                                 host.Show()
                                 Application.DoEvents()
                                 ' Two two-character codes followed by 16 spaces make 20
                                 ' characters, for example "A1B2" plus Space(16).
                                 Assert.Equal("A1B2" & Space(16), comments.GetValuesAsString())
                                 Assert.Equal("0712" & Space(16), pay.GetValuesAsString())
                             End Using
                         End Sub)
    End Sub
End Class
