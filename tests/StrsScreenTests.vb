Imports SolteZa

''' <summary>STRS data, STRS ID, F496 import, Qlipboard, reporting-period control.</summary>
Public Class StrsScreenTests

    ''' <summary>
    ''' Returns the named in-memory server table as fixed-width row strings.
    ''' </summary>
    Private Shared Function Table(ByVal name As String) As List(Of String)
        Return EntryPoint._HRServer.Table(name)
    End Function

    ''' <summary>
    ''' Picks the one control row whose text begins with the retirement system code followed by year
    ''' and month. Single throws on none or on duplicates. Character 9 of that row is the status
    ''' letter the tests compare.
    ''' </summary>
    Private Shared Function Period(ByVal retsys As String, ByVal yyyymm As String) As String
        Return Table("M_TRANS_CTL").Single(Function(r) r.StartsWith(retsys & yyyymm))
    End Function

    ''' <summary>Opens STRS data for GARCIA on fiscal 2027, month ID 05 (open), as a user would pick it.</summary>
    Private Shared Function OpenStrsData() As FrmSTRSData
        ' Selects the seeded employee, opens the screen and picks the year, the month at index 4
        ' and the first month ID. It then searches, so every caller starts from the same two
        ' loaded rows.
        ProgramHost.SelectEmployee("123456789")
        Dim frm As FrmSTRSData = CType(ProgramHost.OpenNode("STRSDATA"), FrmSTRSData)
        frm.qtxtYear.Text = "2027"
        frm.qcboMonth.SelectedIndex = 4
        ' Loads the month ID list for the same month index before picking its first entry, so the
        ' ID belongs to the chosen month.
        LoadSTRSMonthIDCombo(frm.qcboMonthID, 4)
        frm.qcboMonthID.SelectedIndex = 0
        PayrollLoadTests.Click(frm.tsbSearch)
        Return frm
    End Function

    ''' <summary>
    ''' Skips the grid's new-row placeholder and any row with a blank warrant. A cleared row
    ''' therefore drops out of the counts.
    ''' </summary>
    Private Shared Function Rows(ByVal frm As FrmSTRSData) As List(Of DataGridViewRow)
        Return frm.qgRetTrans.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow AndAlso CStr(r.Cells("colWrNo").Value) <> "").ToList()
    End Function

    <Fact>
    Public Sub StrsDataSearchesEditsCopiesSavesAndSteps()
        PayrollLoadTests.Run(Sub()
                           Dim frm As FrmSTRSData = OpenStrsData()
                           Assert.Equal("Open", frm.qlRTStatus.Text)
                           Assert.Equal(2, Rows(frm).Count)
                           Assert.Equal("00001234", Rows(frm)(0).Cells("colWrNo").Value)
                           ' Edits the gross of the first row, then makes a cell of the second row
                           ' current, because the copy acts on the current row.
                           ProgramHost.TypeInCell(frm.qgRetTrans, Rows(frm)(0).Index, "colRetGross", "4600.00")
                           frm.qgRetTrans.CurrentCell = Rows(frm)(1).Cells("colStatus")
                           PayrollLoadTests.Click(frm.tsbCopyRow)
                           ProgramHost.AnswerDialogs(DialogResult.OK)
                           PayrollLoadTests.Click(frm.tsbSave)
                           Assert.Equal("Update Succeeded", ProgramHost.DialogTexts.Single())
                           ' Rows of the employee start with district 001 and the SSN. Two loaded
                           ' rows plus the copy make three.
                           Dim mine = Table("D_STRS_TRANS").Where(Function(r) r.StartsWith("001123456789")).ToList()
                           Assert.Equal(3, mine.Count)
                           ' Mid is 1-based. Characters 18 to 21 hold the sequence, 35 to 42 the
                           ' warrant, and 87 to 95 the gross as nine digits with two implied
                           ' decimals: 4600.00 is stored as 000460000. The copy is stored as
                           ' sequence 0003 with warrant 00001235.
                           Assert.Contains(mine, Function(r) Mid(r, 18, 4) = "0001" AndAlso Mid(r, 87, 9) = "000460000")
                           Assert.Contains(mine, Function(r) Mid(r, 18, 4) = "0003" AndAlso Mid(r, 35, 8) = "00001235")
                           Assert.Equal(3, Rows(frm).Count)
                           PayrollLoadTests.Click(frm.tsmOutputGrid)
                           PayrollLoadTests.Click(frm.tsbPrintForm)
                           ' A search by external reference sets up the navigation. Last moves to
                           ' the other employee with their single row, and First returns to the
                           ' seeded one.
                           ProgramHost.Search("External Ref", "1002")
                           PayrollLoadTests.Click(frm.tsbLast)
                           Assert.Equal("987654321", frm.CurrentEmployee.SSN)
                           Assert.Equal("00001236", Rows(frm).Single().Cells("colWrNo").Value)
                           PayrollLoadTests.Click(frm.tsbFirst)
                           Assert.Equal("123456789", frm.CurrentEmployee.SSN)
                           ' The Qlipboard menu opens a separate form that must show two rows.
                           PayrollLoadTests.Click(frm.mnuQlipboard)
                           Dim q As frmSTRSQlipboard = Application.OpenForms.OfType(Of frmSTRSQlipboard)().Single()
                           Assert.Equal(2, q.grdMain.RowCount)
                       End Sub)
    End Sub

    <Fact>
    Public Sub StrsDataRefusesARowWithoutAWarrantAndSavesNothing()
        PayrollLoadTests.Run(Sub()
                           Dim frm As FrmSTRSData = OpenStrsData()
                           ' A ten-digit value typed into the retirement system column is
                           ' rejected, and the cell stays empty.
                           ProgramHost.TypeInCell(frm.qgRetTrans, Rows(frm)(0).Index, "colRetSystem", "9999999999")
                           Assert.Equal("", Rows(frm)(0).Cells("colRetSystem").Value)
                           ' Blanking the warrant of an edited row makes save and close stop with
                           ' a message. The table stays exactly as before and the form stays
                           ' visible.
                           ProgramHost.TypeInCell(frm.qgRetTrans, Rows(frm)(0).Index, "colWrNo", "")
                           ProgramHost.TypeInCell(frm.qgRetTrans, Rows(frm)(0).Index, "colRetGross", "1.00")
                           Dim before As List(Of String) = Table("D_STRS_TRANS").ToList()
                           ProgramHost.AnswerDialogs(DialogResult.OK)
                           PayrollLoadTests.Click(frm.tsbSaveClose)
                           Assert.Contains("Warrant # is required.", ProgramHost.DialogTexts.Single())
                           Assert.Equal(before, Table("D_STRS_TRANS"))
                           Assert.True(frm.Visible)
                       End Sub)
    End Sub

    <Fact>
    Public Sub StrsDataImportsRowsFromAFileAndClearsAnAddedRow()
        PayrollLoadTests.Run(Sub()
                           Dim frm As FrmSTRSData = OpenStrsData()
                           Dim values As New Dictionary(Of String, String) From {{"colMembCode", "01"}, {"colRetPayCode", "11"}, {"colRetContCode", "06"},
                               {"colRetGross", "100.00"}, {"colServBeganDate", "11/01/2026"}, {"colServEndedDate", "11/30/2026"}, {"colWrNo", "00001299"}}
                           ' The file's header row repeats the visible, non-audit grid headers in
                           ' grid order, with line breaks turned into spaces. The data row takes
                           ' values by column name and leaves every other column blank.
                           Dim cols = frm.qgRetTrans.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible AndAlso Not c.Name.StartsWith("colAudit")).ToList()
                           Dim file As String = Path.Combine(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser, "strs.csv")
                           IO.File.WriteAllLines(file, {String.Join(",", cols.Select(Function(c) c.HeaderText.Replace(vbCrLf, " "))),
                                                        String.Join(",", cols.Select(Function(c) If(values.ContainsKey(c.Name), values(c.Name), "")))})
                           ' The file is picked before the import button is clicked.
                           PayrollLoadTests.PickFile(file)
                           PayrollLoadTests.Click(frm.tsbImportData)
                           Dim added As DataGridViewRow = Rows(frm).Single(Function(r) CStr(r.Cells("colWrNo").Value) = "00001299")
                           ' The imported row is marked new. Clearing it blanks its warrant, so it
                           ' drops out of the rows helper and the two loaded rows remain.
                           Assert.Equal("new", added.Cells("colStatus").Value)
                           frm.qgRetTrans.CurrentCell = added.Cells("colMembCode")
                           PayrollLoadTests.Click(frm.tsbClearRow)
                           Assert.Equal("", added.Cells("colWrNo").Value)
                           Assert.Equal(2, Rows(frm).Count)
                       End Sub)
    End Sub

    <Fact>
    Public Sub StrsDataIsReadOnlyForAViewOnlyUser()
        ' The second argument runs the same search as the view-only user. The rows still load, but
        ' saving and importing are disabled and the grid is read-only.
        PayrollLoadTests.Run(Sub()
                           Dim frm As FrmSTRSData = OpenStrsData()
                           Assert.Equal(2, Rows(frm).Count)
                           Assert.False(frm.tsbSave.Enabled)
                           Assert.False(frm.tsbImportData.Enabled)
                           Assert.True(frm.qgRetTrans.ReadOnly)
                       End Sub, "HRVIEW")
    End Sub

    <Fact>
    Public Sub StrsDataShowsTheEmployeesGender()
        PayrollLoadTests.Run(Sub()
                           ProgramHost.SelectEmployee("123456789")
                           Dim frm As FrmSTRSData = CType(ProgramHost.OpenNode("STRSDATA"), FrmSTRSData)
                           ' The gender box shows the code followed by its name.
                           Assert.Equal("F - Female", frm.qcboGender.Text)
                           ' A non-binary employee keeps the code X, which its enum value shares with a second name.
                           Dim rows As List(Of String) = Table("EMPSRCH")
                           Dim i As Integer = rows.FindIndex(Function(r) r.Contains("987654321"))
                           ' Replaces the single character at 0-based index 241 of the second
                           ' employee's search row with X. Remove then Insert keep the row length.
                           rows(i) = rows(i).Remove(241, 1).Insert(241, "X")
                           ProgramHost.SelectEmployee("987654321")
                           Assert.Equal("X - Non-Binary", CType(ProgramHost.OpenNode("STRSDATA"), FrmSTRSData).qcboGender.Text)
                       End Sub)
    End Sub

    ''' <summary>
    ''' Three screens are open: data and ID for the first employee, and ID for the second. Closing
    ''' the others must dispose only the second employee's screen. Closing this one must then
    ''' dispose both of the first employee's screens.
    ''' </summary>
    <Fact>
    Public Sub StrsDataWindowMenuClosesTheScreensOfOtherEmployeesThenOfThisOne()
        PayrollLoadTests.Run(Sub()
                           ProgramHost.SelectEmployee("123456789")
                           Dim frm As FrmSTRSData = CType(ProgramHost.OpenNode("STRSDATA"), FrmSTRSData)
                           Dim id As Form = ProgramHost.OpenNode("STRSID")
                           ProgramHost.SelectEmployee("987654321")
                           Dim other As Form = ProgramHost.OpenNode("STRSID")
                           PayrollLoadTests.Click(frm.tsmCloseEmpOthers)
                           Assert.Equal({False, False, True}, {frm.IsDisposed, id.IsDisposed, other.IsDisposed})
                           PayrollLoadTests.Click(frm.tsmCloseEmpThis)
                           Assert.True(frm.IsDisposed AndAlso id.IsDisposed)
                       End Sub)
    End Sub

    <Fact>
    Public Sub StrsIdIsChangedRefusedWhenInUseAndDeleted()
        PayrollLoadTests.Run(Sub()
                           ProgramHost.SelectEmployee("123456789")
                           Dim frm As frmSTRSId = CType(ProgramHost.OpenNode("STRSID"), frmSTRSId)
                           ' Saving an ID already used by another employee is refused with a
                           ' message. A free ID writes a cross-reference row starting with the
                           ' SSN, the new ID and the start of the signed-in user name. Refresh
                           ' reloads that ID, and a delete answered Yes removes the row and
                           ' empties the box.
                           Assert.Equal("1002003004", frm.qtbId.Text)
                           frm.qtbId.Text = "9998887776"
                           ProgramHost.AnswerDialogs(DialogResult.OK)
                           PayrollLoadTests.Click(frm.tsbSaveAndStay)
                           Assert.Equal("ID 9998887776 is already in use by another employee", ProgramHost.DialogTexts.Single())
                           frm.qtbId.Text = "1112223334"
                           PayrollLoadTests.Click(frm.tsbSaveAndStay)
                           Assert.Contains(Table("D_STRS_ID_XREF"), Function(r) r.StartsWith("12345678901112223334HRUS"))
                           PayrollLoadTests.Click(frm.tsbRefresh)
                           Assert.Equal("1112223334", frm.qtbId.Text)
                           ProgramHost.AnswerDialogs(DialogResult.Yes)
                           PayrollLoadTests.Click(frm.tsbDelete)
                           Assert.DoesNotContain(Table("D_STRS_ID_XREF"), Function(r) r.StartsWith("123456789"))
                           Assert.Equal("", frm.qtbId.Text)
                       End Sub)
    End Sub

    ''' <summary>Opens the F496 import for district 01, fiscal 2027, November (05) and imports these lines from a file.</summary>
    Private Shared Function ImportF496(ByVal ParamArray lines() As String) As frmSTRSImport
        Dim frm As frmSTRSImport = CType(ProgramHost.OpenNode("STRSIMP"), frmSTRSImport)
        frm.qcboDistricts.SelectedIndex = 0
        frm.qcboYear.SelectedItem = "2027"
        frm.qcboMonth.SelectedIndex = 4
        Dim file As String = Path.Combine(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser, "f496.txt")
        IO.File.WriteAllLines(file, {"H01202705F496".PadRight(80)}.Concat(lines.Select(Function(l) l.PadRight(80))))
        PayrollLoadTests.PickFile(file)
        PayrollLoadTests.Click(frm.tsbBulkImport)
        Return frm
    End Function

    <Fact>
    Public Sub F496ImportIsVerifiedThenPostedAsTransactions()
        PayrollLoadTests.Run(Sub()
                           ' The line is built from fixed-width pieces: a marker and SSN, three
                           ' two-digit codes, two nine-digit amounts, service begin and end as
                           ' yyyyMMdd, and an eight-digit warrant.
                           Dim frm As frmSTRSImport = ImportF496("L987654321" & "021106" & "000310000" & "000031000" & "20261101" & "20261130" & "00001300")
                           Assert.Equal(1, frm.grdMain.RowCount)
                           PayrollLoadTests.Click(frm.tsbVerify)
                           ' Verify writes each line's result into column 0. Save is enabled once
                           ' every line has verified, and posting replaces the result with the job
                           ' number.
                           Assert.Equal("Verified", frm.grdMain.GetCellValue(0, 0))
                           Assert.True(frm.tsbSave.Enabled)
                           PayrollLoadTests.Click(frm.tsbSave)
                           Assert.Equal("Saved, Job Number: #J1001", frm.grdMain.GetCellValue(0, 0))
                           ' The posted row is found by its key prefix and uses the same layout as
                           ' a grid save: gross at 87 and warrant at 35.
                           Dim posted As String = Table("D_STRS_TRANS").Single(Function(r) r.StartsWith("001987654321027050002"))
                           Assert.Equal("000310000", Mid(posted, 87, 9))
                           Assert.Equal("00001300", Mid(posted, 35, 8))
                       End Sub)
    End Sub

    <Fact>
    Public Sub F496LineWithABadDateIsReportedAndCannotBePosted()
        PayrollLoadTests.Run(Sub()
                           ' The first line ends service on day 31 of a 30-day month, while the
                           ' second line is valid. One bad line disables save, and the table keeps
                           ' only its three seeded rows.
                           Dim frm As frmSTRSImport = ImportF496("L987654321" & "021106" & "000310000" & "000031000" & "20261101" & "20261131" & "00001300",
                                                                 "L123456789" & "011106" & "000100000" & "000010000" & "20261101" & "20261130" & "00001301")
                           PayrollLoadTests.Click(frm.tsbVerify)
                           Assert.Equal("Invalid Service Ended", frm.grdMain.GetCellValue(0, 0))
                           Assert.Equal("Verified", frm.grdMain.GetCellValue(0, 1))
                           Assert.False(frm.tsbSave.Enabled)
                           Assert.Equal(3, Table("D_STRS_TRANS").Count)
                       End Sub)
    End Sub

    <Fact>
    Public Sub EachStrsScreenPrints()
        PayrollLoadTests.Run(Sub()
                           ProgramHost.SelectEmployee("123456789")
                           Dim folder As String = Path.Combine(Environment.CurrentDirectory, "Print")
                           ' For each of five screens, clicks the first button whose name starts
                           ' with tsbPrint on a top-level tool strip. Exactly one new file must
                           ' appear in the Print folder.
                           For Each node As String In {"STRSID", "STRSIMP", "STRSQLIP", "TRANSCTL", "TRANSALL"}
                               Dim frm As Form = ProgramHost.OpenNode(node)
                               Dim before As Integer = If(Directory.Exists(folder), Directory.GetFiles(folder).Length, 0)
                               frm.Controls.OfType(Of ToolStrip)().SelectMany(Function(t) t.Items.OfType(Of ToolStripButton)()).First(Function(b) b.Name.StartsWith("tsbPrint")).PerformClick()
                               Assert.True(Directory.GetFiles(folder).Length = before + 1, node & " did not print")
                               frm.Close()
                           Next
                       End Sub)
    End Sub

    <Fact>
    Public Sub TransCtlClosesAnOpenPeriod()
        PayrollLoadTests.Run(Sub()
                           Dim frm As frmTransCtl = CType(ProgramHost.OpenNode("TRANSCTL"), frmTransCtl)
                           frm.qtxtYear.Text = "2027"
                           ' Picks the month by the item text that starts with 05, not by a fixed
                           ' index.
                           frm.qcboMonth.SelectedIndex = frm.qcboMonth.Items.Cast(Of Object)().ToList().FindIndex(Function(i) i.ToString.StartsWith("05"))
                           ' Waits until the status label reads Open, so the save acts on the
                           ' loaded period.
                           PayrollLoadTests.Pump(Function() frm.qlStatus.Text = "Open")
                           PayrollLoadTests.Click(frm.tsbSave)
                           PayrollLoadTests.Pump(Function() frm.qlStatus.Text = "Closed")
                           Assert.Equal("Closed", frm.qlStatus.Text)
                           ' Saving an open period closes it: character 9 becomes C, and
                           ' characters 18 to 25 hold today's date as yyyyMMdd.
                           Assert.Equal("C", Mid(Period("01", "202705"), 9, 1))
                           Assert.Equal(Today.ToString("yyyyMMdd"), Mid(Period("01", "202705"), 18, 8))
                           frm.qcboMonth.SelectedIndex = 0
                           ' The first month has no control row yet and shows New. Saving it
                           ' creates the row with status O.
                           PayrollLoadTests.Pump(Function() frm.qlStatus.Text = "New")
                           PayrollLoadTests.Click(frm.tsbSave)
                           PayrollLoadTests.Pump(Function() frm.qlStatus.Text = "Open")
                           Assert.Equal("O", Mid(Period("01", "202701"), 9, 1))
                       End Sub)
    End Sub

    <Fact>
    Public Sub TransCtlAllFiltersAndMovesTickedPeriodsAStep()
        PayrollLoadTests.Run(Sub()
                           Dim frm As frmTransCtlAllSTRS = CType(ProgramHost.OpenNode("TRANSALL"), frmTransCtlAllSTRS)
                           frm.qtxtYear.Text = "2027"
                           PayrollLoadTests.Click(frm.tsbSearch)
                           PayrollLoadTests.Pump(Function() frm.qgDetails.Rows.Cast(Of DataGridViewRow)().Any(Function(r) "Open".Equals(r.Cells("colStatus").Value)))
                           ' Unticking show-closed must hide every row whose status starts with C.
                           frm.qchkShowClosed.Checked = False
                           Dim visible = frm.qgDetails.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Visible).ToList()
                           Assert.DoesNotContain(visible, Function(r) ("" & CStr(r.Cells("colStatus").Value)).StartsWith("C"))
                           For Each r As DataGridViewRow In frm.qgDetails.Rows
                               Dim m As String = "" & CStr(r.Cells("colMonthID").Value)
                               ' Ticks only the periods whose month ID starts with 04 or 06. The
                               ' save then reports two records, moving 04 to R and 06 to O.
                               If m.StartsWith("04") OrElse m.StartsWith("06") Then r.Cells("colChangeStatus").Value = True
                           Next
                           ProgramHost.AnswerDialogs(DialogResult.OK)
                           PayrollLoadTests.Click(frm.tsbSave)
                           Assert.Equal("Saved: 2 records", ProgramHost.DialogTexts.Single())
                           Assert.Equal("R", Mid(Period("01", "202704"), 9, 1))
                           Assert.Equal("O", Mid(Period("01", "202706"), 9, 1))
                       End Sub)
    End Sub

    <Fact>
    Public Sub TransCtlAllRefusesToSaveForAnotherYearThanTheGrid()
        PayrollLoadTests.Run(Sub()
                           Dim frm As frmTransCtlAllSTRS = CType(ProgramHost.OpenNode("TRANSALL"), frmTransCtlAllSTRS)
                           frm.qtxtYear.Text = "2027"
                           PayrollLoadTests.Click(frm.tsbSearch)
                           PayrollLoadTests.Pump(Function() frm.qgDetails.Rows.Cast(Of DataGridViewRow)().Any(Function(r) "Open".Equals(r.Cells("colStatus").Value)))
                           ' One period is ticked, then the year box is changed to differ from the
                           ' year the grid was searched for. Save must write nothing and show no
                           ' dialog.
                           frm.qgDetails.Rows(0).Cells("colChangeStatus").Value = True
                           frm.qtxtYear.Text = "2028"
                           Dim before As List(Of String) = Table("M_TRANS_CTL").ToList()
                           PayrollLoadTests.Click(frm.tsbSave)
                           Assert.Equal(before, Table("M_TRANS_CTL"))
                           Assert.Empty(ProgramHost.DialogTexts)
                       End Sub)
    End Sub
End Class
