Imports SolteZa

Public Class PersScreenTests

    ''' <summary>
    ''' Starts the program, selects the employee and opens the PERS transactions screen, then
    ''' searches and pumps messages once so the grid is filled. The caller must close the program.
    ''' </summary>
    Private Shared Function OpenPersData() As frmPERSData
        ProgramHost.StartProgram()
        ProgramHost.SelectEmployee("123456789")
        Dim frm As frmPERSData = CType(ProgramHost.OpenNode("PERSDATA"), frmPERSData)
        frm.tsbSearch.PerformClick()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>A form's private control (its WithEvents property).</summary>
    Private Shared Function Member(Of T)(ByVal frm As Object, ByVal name As String) As T
        ' Controls are read through reflection because they are exposed as non-public WithEvents
        ' properties. Asking for both public and non-public members works either way, and an
        ' unknown name leaves GetProperty returning Nothing, so GetValue throws.
        Return CType(frm.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(frm, Nothing), T)
    End Function

    <Fact>
    Public Sub PersDataSearchesAndSavesTheEmployeesTransactions()
        ' Tests in this class call OnUI directly instead of the Run helper, so each one closes the
        ' program itself and, where needed, clears the collected dialog texts.
        ProgramHost.OnUI(Sub()
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             Dim frm As frmPERSData = OpenPersData()
                             Assert.Equal("11 - November", frm.qcboMonthID.Text)
                             ' The gross value is formatted to two decimals, so the comparison
                             ' does not depend on how the decimal is stored.
                             Assert.Equal("4250.00", Format(CDec(frm.qgRetTrans.Rows(0).Cells("colRetGross").Value), "0.00"))
                             ProgramHost.TypeInCell(frm.qgRetTrans, 0, "colUnits", "2.00")
                             frm.tsbSave.PerformClick()
                             Application.DoEvents()
                             Assert.Contains("Update Succeeded", ProgramHost.DialogTexts)
                             Dim saved As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS = Nothing
                             ' The saved row is found by the eight characters from column 14 (Mid
                             ' is 1-based), and its record is parsed to check the units and the
                             ' contribution code together.
                             saved = saved.FromString(EntryPoint._HRServer.Table("D_PERS_TRANS").First(Function(r) Mid(r, 14, 8) = "26110001"))
                             Assert.Equal(2D, saved.DptUnits)
                             Assert.Equal("01", saved.DptRetContCode)
                             ' A stored contribution code of 12 (columns 78-79) is saved back as "12".
                             Dim t As List(Of String) = EntryPoint._HRServer.Table("D_PERS_TRANS")
                             Dim i As Integer = t.FindIndex(Function(r) Mid(r, 14, 8) = "26110001")
                             ' Left keeps columns 1–77, "12" fills columns 78–79 and Mid from 80
                             ' keeps the rest, so the row length is unchanged.
                             t(i) = Left(t(i), 77) & "12" & Mid(t(i), 80)
                             ' Searching again reloads the edited row from the table, so the next
                             ' save starts from the stored code of 12.
                             frm.tsbSearch.PerformClick()
                             Application.DoEvents()
                             ProgramHost.TypeInCell(frm.qgRetTrans, 0, "colUnits", "3.00")
                             frm.tsbSave.PerformClick()
                             Application.DoEvents()
                             Assert.Equal("12", Mid(EntryPoint._HRServer.Table("D_PERS_TRANS").First(Function(r) Mid(r, 14, 8) = "26110001"), 78, 2))
                             ProgramHost.CloseProgram()
                             ' The texts are cleared after closing so later tests in this class do
                             ' not see this test's messages.
                             ProgramHost.DialogTexts.Clear()
                         End Sub)
    End Sub

    <Fact>
    Public Sub OpeningPersTransactionsKeepsTheProgramRunning()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             Dim frm As Form = ProgramHost.OpenNode("PERSDATA")
                             ' Opening the transactions screen must leave the main form alive, not
                             ' disposed.
                             Assert.False(EntryPoint._mainForm.IsDisposed)
                             Assert.True(frm.Visible)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersDataCopiesClearsSavesAndClosesThenPrintsOutputsAndWalksTheEmployees()
        ProgramHost.OnUI(Sub()
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             Dim frm As frmPERSData = OpenPersData()
                             Dim g As TELTANORSystem.GUI.Controls.TELTANORGridNET = frm.qgRetTrans
                             g.CurrentCell = g.Rows(0).Cells("colUnits")
                             ' Clearing the selection leaves CurrentCell alone to mark the row
                             ' that the copy and clear buttons act on.
                             g.ClearSelection()
                             PayrollLoadTests.Click(frm.tsbCopyRow)
                             g.CurrentCell = g.Rows(1).Cells("colUnits")
                             g.ClearSelection()
                             PayrollLoadTests.Click(frm.tsbCopyRow)
                             g.CurrentCell = g.Rows(3).Cells("colUnits")
                             g.ClearSelection()
                             PayrollLoadTests.Click(frm.tsbClearRow)
                             ' Clearing a row blanks its coverage code.
                             Assert.Equal("", CStr(g.Rows(3).Cells("colPersCoverageCode").Value))
                             PayrollLoadTests.Click(frm.tsbSaveClose)
                             Assert.Contains("Update Succeeded", ProgramHost.DialogTexts)
                             Assert.False(frm.Visible)
                             ' The SSN is in columns 4–12 and the period in columns 14–17, so this
                             ' counts the employee's stored rows for period 2611 after the
                             ' save-and-close.
                             Assert.Equal(3, EntryPoint._HRServer.Table("D_PERS_TRANS").Where(Function(r) Mid(r, 4, 9) = "123456789" AndAlso Mid(r, 14, 4) = "2611").Count)
                             frm = OpenPersData()
                             g = frm.qgRetTrans
                             ' CreateDirectory returns the folder whether or not it already
                             ' exists, giving a count to compare against after printing.
                             Dim printed As Integer = Directory.CreateDirectory(Path.GetFullPath("Print")).GetFiles().Length
                             PayrollLoadTests.Click(frm.tsbPrintForm)
                             Assert.Equal(printed + 1, Directory.GetFiles(Path.GetFullPath("Print")).Length)
                             PayrollLoadTests.Click(frm.tsbOutputGrid)
                             ' Output writes the grid to a qgRetTrans_*.txt file in the grid's
                             ' save location; Single requires exactly one such file there.
                             Assert.Contains("4250.00", File.ReadAllText(Directory.GetFiles(g.FileSaveLocation, "qgRetTrans_*.txt").Single()))
                             ' A second employee is added through the search, so the navigation
                             ' buttons have two employees to move between.
                             ProgramHost.Search("External Ref", "1002")
                             PayrollLoadTests.Click(frm.tsbLast)
                             Assert.Equal("987654321", frm.CurrentEmployee.SSN)
                             PayrollLoadTests.Click(frm.tsbPrevious)
                             Assert.Equal("123456789", frm.CurrentEmployee.SSN)
                             PayrollLoadTests.Click(frm.tsbNext)
                             Assert.Equal("987654321", frm.CurrentEmployee.SSN)
                             PayrollLoadTests.Click(frm.tsbFirst)
                             Assert.Equal("123456789", frm.CurrentEmployee.SSN)
                             ' After walking back to the first employee, the grid again holds that
                             ' employee's three rows that carry a record in their Tag.
                             Assert.Equal(3, g.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Tag IsNot Nothing))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersDataRefusesASaveWithoutANumericCoverageCode()
        ProgramHost.OnUI(Sub()
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             Dim frm As frmPERSData = OpenPersData()
                             ' The whole table is joined into one string so that any written
                             ' change, added row or removed row shows up as a difference.
                             Dim before As String = String.Join("|", EntryPoint._HRServer.Table("D_PERS_TRANS"))
                             ProgramHost.TypeInCell(frm.qgRetTrans, 0, "colPersCoverageCode", "ABC")
                             frm.tsbSave.PerformClick()
                             Application.DoEvents()
                             Assert.Contains(ProgramHost.DialogTexts, Function(t) t.Contains("Coverage code is always required"))
                             Assert.Equal(before, String.Join("|", EntryPoint._HRServer.Table("D_PERS_TRANS")))
                             ProgramHost.CloseProgram()
                             ProgramHost.DialogTexts.Clear()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersEmpInfoShowsTheCalPersIdMasterRowsNamesAndAppointments()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             ProgramHost.AnswerDialogs()
                             Dim frm As frmPERSEmpInfo = CType(ProgramHost.OpenNode("PERSEMP"), frmPERSEmpInfo)
                             Application.DoEvents()
                             Assert.Equal("8012345678", Trim(Member(Of Control)(frm, "qtbId").Text))
                             Assert.Equal(2, Member(Of DataGridView)(frm, "grdRetMaster").Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                             Dim shown As New List(Of String)
                             ' Each button below opens a modal dialog and blocks until it closes;
                             ' this timer ticks inside those dialogs' loops to read and close them
                             ' in turn.
                             Dim t As New Timer With {.Interval = 100}
                             Dim limit As Date = Now.AddSeconds(10)
                             AddHandler t.Tick, Sub()
                                                    For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToList()
                                                        ' The grid is looked for among the dialog's direct
                                                        ' controls and then one level down; First throws if
                                                        ' neither level has one.
                                                        Dim g As DataGridView = d.Controls.OfType(Of DataGridView)().Concat(d.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.OfType(Of DataGridView)())).First()
                                                        ' A dialog is read once its rows have come from the server.
                                                        Dim n As Integer = g.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow)
                                                        ' An empty grid is read anyway once the 10 second
                                                        ' limit has passed, so a dialog that never fills
                                                        ' still closes and is recorded with 0.
                                                        If n = 0 AndAlso Now < limit Then Continue For
                                                        shown.Add(d.GetType().Name & ":" & n)
                                                        d.Close()
                                                    Next
                                                End Sub
                             t.Start()
                             Member(Of Button)(frm, "btnAllNames").PerformClick()
                             Member(Of ToolStripButton)(frm, "tsbAllApptIDs").PerformClick()
                             Member(Of Button)(frm, "btnHistory").PerformClick()
                             t.Dispose()
                             ' The names and counts must come in button order, which holds because
                             ' each click returns only after its dialog has closed.
                             Assert.Equal({"frmPERSAllNames:1", "frmPERSAllAppIDs:2", "frmPrevNames:1"}, shown)
                             ProgramHost.CloseProgram()
                             ProgramHost.DialogTexts.Clear()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersEmpInfoAddsEditsAndDeletesMyCalPersMasterRowsAndSaves()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             Dim frm As frmPERSEmpInfo = CType(ProgramHost.OpenNode("PERSEMP"), frmPERSEmpInfo)
                             Application.DoEvents()
                             Dim g As DataGridView = Member(Of DataGridView)(frm, "grdRetMaster")
                             ' Beginning an edit, setting the editing control's text and ending
                             ' the edit runs the grid's edit events as typing would, unlike
                             ' setting a cell value directly.
                             Dim Edit = Sub(row As Integer, col As String, v As String)
                                            g.CurrentCell = g.Rows(row).Cells(col)
                                            g.BeginEdit(True)
                                            g.EditingControl.Text = v
                                            g.EndEdit()
                                        End Sub
                             Edit(1, "FirstName", "MARIE")
                             ' The current cell moves to the first row so that the delete removes
                             ' that row.
                             g.CurrentCell = g.Rows(0).Cells(0)
                             PayrollLoadTests.Click(Member(Of ToolStripButton)(frm, "tsbDeleteRow"))
                             ' The added row takes index 1 because one row was deleted, and the
                             ' edits below fill it.
                             PayrollLoadTests.Click(Member(Of ToolStripButton)(frm, "tsbAddRow"))
                             ' A month of 5 and a year of 26 give "2605" in columns 14–17 of the
                             ' stored row, as checked below.
                             Edit(1, "EFFMM", "5")
                             Edit(1, "EFFYY", "26")
                             Edit(1, "LastName", "GARCIA-LOPEZ")
                             Edit(1, "FirstName", "MARIA")
                             PayrollLoadTests.Click(Member(Of ToolStripButton)(frm, "tsbSave"))
                             Dim rows As List(Of String) = EntryPoint._HRServer.Table("D_MASTER_PERS").Where(Function(r) r.StartsWith("123456789")).ToList()
                             ' The employee starts with two master rows; after one is deleted and
                             ' one is added there are still two.
                             Assert.Equal(2, rows.Count)
                             Assert.Contains(rows, Function(r) Mid(r, 14, 4) = "2407" AndAlso Mid(r, 48, 5) = "MARIE")
                             Assert.Contains(rows, Function(r) Mid(r, 14, 4) = "2605" AndAlso Mid(r, 18, 12) = "GARCIA-LOPEZ")
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersEmpInfoSavesAMasterRowWhoseMiddleNameAloneChanged()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             Dim frm As frmPERSEmpInfo = CType(ProgramHost.OpenNode("PERSEMP"), frmPERSEmpInfo)
                             Application.DoEvents()
                             ProgramHost.TypeInCell(Member(Of DataGridView)(frm, "grdRetMaster"), 0, "MiddleName", "LOUISE")
                             PayrollLoadTests.Click(Member(Of ToolStripButton)(frm, "tsbSave"))
                             ' The middle name is stored in columns 78–83, and this row is saved
                             ' even though no other field changed.
                             Assert.Contains(EntryPoint._HRServer.Table("D_MASTER_PERS"), Function(r) r.StartsWith("123456789") AndAlso Mid(r, 78, 6) = "LOUISE")
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersEmpInfoRefusesANineDigitPersIdFollowedByASpace()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             Dim frm As frmPERSEmpInfo = CType(ProgramHost.OpenNode("PERSEMP"), frmPERSEmpInfo)
                             Application.DoEvents()
                             ' The text is ten characters long but has only nine digits, so the
                             ' length alone must not satisfy the check.
                             Member(Of Control)(frm, "qtbId").Text = "801234567 "
                             PayrollLoadTests.Click(Member(Of ToolStripButton)(frm, "tsbSave"))
                             Assert.Contains("You must enter all 10 digits of the PERS ID", ProgramHost.DialogTexts)
                             ' The cross-reference table must still hold only the existing ID in
                             ' columns 11–20.
                             Assert.Equal({"8012345678"}, EntryPoint._HRServer.Table("D_PERS_ID_XREF").Select(Function(r) Mid(r, 11, 10)))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersDeveloperVariantListsAllPeriodsAndLoadsTheOneClicked()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             ProgramHost.AnswerDialogs()
                             Dim frm As frmPERSData_Developer = CType(ProgramHost.OpenNode("PERSDEV"), frmPERSData_Developer)
                             frm.btnGetAllPeriods.PerformClick()
                             Dim periods As DataGridView = frm.TeltanorGridNET1
                             Assert.Equal(1, periods.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                             Assert.Equal("C201106", CStr(periods.Rows(0).Cells("qcolStatusYearMonth").Value))
                             ' OnCellClick is protected on DataGridView, so it is invoked through
                             ' reflection with column 0 and row 0 to act like a click on the only
                             ' period row.
                             GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(periods, {New DataGridViewCellEventArgs(0, 0)})
                             Application.DoEvents()
                             Assert.Equal("2011", frm.qtxtYear.Text)
                             Assert.Equal("June", frm.qcboMonth.Text)
                             ' Exactly one loaded transaction belongs to reporting year "11" with
                             ' status "A", matching the clicked period.
                             Assert.Equal(1, frm.qgRetTrans.Rows.Cast(Of DataGridViewRow).Count(Function(r) r.Tag IsNot Nothing AndAlso CType(r.Tag, TELTANORSystem.Databases.RETSYS.D_PERS_TRANS).DptRepYear = "11" AndAlso CType(r.Tag, TELTANORSystem.Databases.RETSYS.D_PERS_TRANS).DptStatus = "A"))
                             ProgramHost.CloseProgram()
                             ProgramHost.DialogTexts.Clear()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersDeveloperVariantSavesATwoDigitContributionCodeUnchanged()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim t As List(Of String) = EntryPoint._HRServer.Table("D_PERS_TRANS")
                             ' The code is changed before the employee is selected, so the
                             ' developer screen loads the edited row when it opens.
                             Dim i As Integer = t.FindIndex(Function(r) Mid(r, 14, 8) = "26110001")
                             ' A stored contribution code of 12 (columns 78-79) must be saved back as "12".
                             t(i) = Left(t(i), 77) & "12" & Mid(t(i), 80)
                             ProgramHost.SelectEmployee("123456789")
                             ProgramHost.AnswerDialogs()
                             Dim frm As frmPERSData_Developer = CType(ProgramHost.OpenNode("PERSDEV"), frmPERSData_Developer)
                             ProgramHost.TypeInCell(frm.qgRetTrans, 0, "colUnits", "2.00")
                             frm.tsbSave.PerformClick()
                             Application.DoEvents()
                             Assert.Contains("Update Succeeded", ProgramHost.DialogTexts)
                             Assert.Equal("12", Mid(EntryPoint._HRServer.Table("D_PERS_TRANS").First(Function(r) Mid(r, 14, 8) = "26110001"), 78, 2))
                             ProgramHost.CloseProgram()
                             ProgramHost.DialogTexts.Clear()
                         End Sub)
    End Sub

    <Fact>
    Public Sub XmlDownloadListsLiveFilesAndWritesTheChosenOne()
        ' A fresh GUID-named temp folder keeps each run's downloaded file apart from earlier ones.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "SolteZaTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.AnswerDialogs()
                             Dim frm As frmXMLDownload = CType(ProgramHost.OpenNode("XMLDOWN"), frmXMLDownload)
                             Application.DoEvents()
                             frm.optLive.Checked = True
                             frm.qtbYr.Text = "26"
                             frm.tsbShowFiles.PerformClick()
                             ' The file for "11-00" is made current so that the download acts on
                             ' that row.
                             Dim row As DataGridViewRow = frm.qgDetails.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "11-00")
                             frm.qgDetails.CurrentCell = row.Cells(0)
                             Dim t As New Timer With {.Interval = 100}
                             Dim dlg As frmXMLDownloadFile = Nothing
                             ' Save-and-stay opens the download dialog modally; the timer sets its
                             ' destination, downloads and closes it, and that close lets the click
                             ' return.
                             AddHandler t.Tick, Sub()
                                                    dlg = Application.OpenForms.OfType(Of frmXMLDownloadFile)().FirstOrDefault()
                                                    If dlg Is Nothing OrElse Not dlg.Visible Then Return
                                                    t.Stop()
                                                    dlg.DestinationFolder = folder
                                                    dlg.btnDownload.PerformClick()
                                                    dlg.Close()
                                                End Sub
                             t.Start()
                             frm.tsbSaveAndStay.PerformClick()
                             t.Dispose()
                             ' dlg is set by the timer, so it throws here if the dialog never
                             ' opened.
                             dlg.Dispose()
                             Assert.Contains("Download succeeded", ProgramHost.DialogTexts)
                             ProgramHost.CloseProgram()
                             ProgramHost.DialogTexts.Clear()
                         End Sub)
        ' The file is read after OnUI returns, when the download has been written into the temp
        ' folder.
        Assert.Equal({"<?xml version=""1.0""?>", "<PERSFile period=""2611"">", "<Member id=""4455667788""/>", "</PERSFile>"}, File.ReadAllLines(Path.Combine(folder, "PER2611F.xml")))
    End Sub
    <Fact>
    Public Sub PersImportPostsTheServiceCreditAndContributionLayouts()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "SolteZaTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        ' Each layout reads its own file, named after the layout number.
        File.WriteAllLines(Path.Combine(dir, "002.txt"), {"0112345678900000250"})
        File.WriteAllLines(Path.Combine(dir, "003.txt"), {"011234567890000012500"})
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ' Every confirmation raised during the two import rounds is answered
                             ' Yes in advance.
                             ProgramHost.AnswerDialogs(DialogResult.Yes, DialogResult.Yes, DialogResult.Yes, DialogResult.Yes)
                             Dim frm As frmPERSImport = CType(ProgramHost.OpenNode("PERSIMP"), frmPERSImport)
                             Application.DoEvents()
                             For Each layout As ToolStripItem In {frm.tsbType002, frm.tsbType003}
                                 layout.PerformClick()
                                 ' The layout button's name after its first seven characters gives
                                 ' the file name, for example "tsbType002" gives "002.txt".
                                 frm.grdMain.ImportFileLocation = Path.Combine(dir, layout.Name.Substring(7) & ".txt")
                                 frm.tsbBulkImport.PerformClick()
                                 frm.tsbVerify.PerformClick()
                                 ' The first grid cell shows the verify result, and the row must
                                 ' pass before it is saved.
                                 Assert.Equal("Verified", CStr(frm.grdMain.Rows(0).Cells(0).Value))
                                 frm.tsbSave.PerformClick()
                                 ' Clearing the grid makes the next layout import start from an
                                 ' empty grid.
                                 frm.tsbClearGrid.PerformClick()
                             Next
                             ' Each stored row is a ten-character prefix starting with the layout
                             ' number, followed by the file line unchanged, in the order saved.
                             Assert.Equal({"0020012611" & "0112345678900000250", "0030012611" & "011234567890000012500"}, EntryPoint._HRServer.Table("PERS_IMPORT"))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersImportVerifiesAFileReportsAMalformedLineAndPostsAGoodOne()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "SolteZaTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Dim bad As String = Path.Combine(dir, "bad.txt"), good As String = Path.Combine(dir, "good.txt")
        ' The second line has a letter inside its SSN digits, which is what verify reports as
        ' "Invalid SSN".
        File.WriteAllLines(bad, {"01123456789GARCIA MARIA L      0000425000", "0112345678XNGUYEN DAVID        0000100000"})
        File.WriteAllLines(good, {"01123456789GARCIA MARIA L      0000425000"})
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.AnswerDialogs(DialogResult.Yes, DialogResult.Yes, DialogResult.Yes)
                             Dim frm As frmPERSImport = CType(ProgramHost.OpenNode("PERSIMP"), frmPERSImport)
                             Application.DoEvents()
                             frm.tsbType001.PerformClick()
                             Assert.Equal("11 - November", frm.qcboMonthID.Text)
                             frm.grdMain.ImportFileLocation = bad
                             frm.tsbBulkImport.PerformClick()
                             frm.tsbVerify.PerformClick()
                             Assert.Equal({"Verified", "Invalid SSN"}, frm.grdMain.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(0).Value)))
                             ' Verifying alone posts nothing; only a save writes to the import
                             ' table.
                             Assert.Empty(EntryPoint._HRServer.Table("PERS_IMPORT"))
                             frm.tsbClearGrid.PerformClick()
                             frm.grdMain.ImportFileLocation = good
                             frm.tsbBulkImport.PerformClick()
                             frm.tsbVerify.PerformClick()
                             ' Only the good file is saved, so the table holds just its one line.
                             frm.tsbSave.PerformClick()
                             Assert.Equal({"0010012611" & "01123456789GARCIA MARIA L      0000425000"}, EntryPoint._HRServer.Table("PERS_IMPORT"))
                             ProgramHost.CloseProgram()
                             ProgramHost.DialogTexts.Clear()
                         End Sub)
    End Sub

    ''' <summary>A copy of the first stored PERS transaction with another sequence number.</summary>
    Private Shared Function NewPersTrans() As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS
        Dim rec As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS = Nothing
        rec = rec.FromString(EntryPoint._HRServer.Table("D_PERS_TRANS")(0))
        ' A different sequence number makes the added record distinct from the stored one it
        ' copies.
        rec.DptSeqNo = 9
        Return rec
    End Function

    ''' <summary>A link to the server's PERS commands (HRCART) answering through the program's callback.</summary>
    Private Shared Function PersTransSocket() As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy
        ' Each call makes a new proxy to the HRCART module with the program's callback and server,
        ' as the screens would use.
        Return New TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy(EntryPoint._SCB, EntryPoint._HRServer, New TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures.ServerTaskInfo("HRE", "HRCART", "GENERAL"))
    End Function

    <Fact>
    Public Sub PersTransAddReturnsOnceTheServerHasAnswered()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.AnswerDialogs()
                             Dim added As Integer = 0
                             ' The handler counts NotifyRecordAdded events, so the assertion
                             ' proves Add raised the event exactly once before returning.
                             Dim counter As PERSTrans.NotifyRecordAddedEventHandler = Sub() added += 1
                             AddHandler EntryPoint._PERSData.NotifyRecordAdded, counter
                             EntryPoint._PERSData.Add(PersTransSocket(), NewPersTrans())
                             RemoveHandler EntryPoint._PERSData.NotifyRecordAdded, counter
                             Assert.Equal(1, added)
                             ' The table's count after Add shows that the record was stored by the
                             ' time Add returned.
                             Assert.Equal(4, EntryPoint._HRServer.Table("D_PERS_TRANS").Count)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersTransAddAndDeleteReturnWhenTheServerTimesOut()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.AnswerDialogs()
                             ' Should a request still wait after 5 seconds, the watchdog releases it and the test fails.
                             Dim stuck As Boolean = False
                             Dim watchdog As New Timer With {.Interval = 5000}
                             AddHandler watchdog.Tick, Sub()
                                                           stuck = True
                                                           For Each name As String In {"_IsAdding", "_IsDeleting"}
                                                               ' The private _IsAdding and _IsDeleting flags are
                                                               ' cleared by reflection to end a wait that never
                                                               ' ended; the stuck flag then fails the test.
                                                               GetType(PERSTrans).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(EntryPoint._PERSData, False)
                                                           Next
                                                       End Sub
                             watchdog.Start()
                             For Each send As Action In {Sub() EntryPoint._PERSData.Add(PersTransSocket(), NewPersTrans()),
                                                         Sub() EntryPoint._PERSData.Delete(PersTransSocket(), "123456789")}
                                 ' The timeout comes before the server's answer.
                                 EntryPoint._mainForm.BeginInvoke(New Action(Sub() EntryPoint._SCB.DeliverTimeout(Nothing)))
                                 send()
                                 ' The main form's status shows the timeout message after each
                                 ' request returns.
                                 Assert.Equal("Server timed out", EntryPoint._mainForm.GetStatusMessage())
                                 Assert.False(stuck)
                             Next
                             watchdog.Dispose()
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersTransGetAllRecordsFillsTheRowsFromTheRecords()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.AnswerDialogs()
                             EntryPoint._PERSData.GetAllRecords(PersTransSocket())
                             Dim rows As System.Data.DataRow() = EntryPoint._PERSData.AllRecords.Tables(0).Select()
                             Assert.Equal(3, rows.Length)
                             ' The fields of the first row of the first table in AllRecords come
                             ' from the first stored record.
                             Assert.Equal({"01", "123456789", "HRUS"}, {CStr(rows(0)("District")), CStr(rows(0)("PERSTransID")), CStr(rows(0)("AuditID"))})
                             Assert.Equal(#12/1/2026#, CDate(rows(0)("AuditDate")))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersScreensReportTheConnectionLostPartwayThroughABatchedSave()
        ' 101 transactions in the period are saved in batches: 35, 35 and 31 on the PERS screen,
        ' 100 and 1 on its developer variant.
        For Each node As String In {"PERSDATA", "PERSDEV"}
            ' Each node gets its own program start and close, so the extra rows added below exist
            ' only for that node's run.
            ProgramHost.OnUI(Sub()
                                 ProgramHost.StartProgram()
                                 Dim t As List(Of String) = EntryPoint._HRServer.Table("D_PERS_TRANS")
                                 Dim second As String = t.First(Function(r) Mid(r, 14, 8) = "26110002")
                                 For seq As Integer = 3 To 101
                                     ' The second transaction is copied with sequence numbers
                                     ' 3–101: Left keeps columns 1–17, the four-digit number fills
                                     ' columns 18–21 and Mid keeps the rest. For example, 3 gives
                                     ' the key "26110003", making 101 rows in all.
                                     t.Add(Left(second, 17) & seq.ToString("0000") & Mid(second, 22))
                                 Next
                                 ProgramHost.SelectEmployee("123456789")
                                 ProgramHost.AnswerDialogs()
                                 Dim frm As Form = ProgramHost.OpenNode(node)
                                 ' The developer variant loads its rows on opening, while the PERS
                                 ' screen needs a search.
                                 If node = "PERSDATA" Then Member(Of ToolStripButton)(frm, "tsbSearch").PerformClick()
                                 For r As Integer = 0 To 100
                                     ' Units are changed in all 101 rows, so every transaction is
                                     ' part of the save.
                                     ProgramHost.TypeInCell(Member(Of DataGridView)(frm, "qgRetTrans"), r, "colUnits", "2.00")
                                 Next
                                 ' The connection drops as the second batch is sent.
                                 Dim batches As Integer = 0
                                 Dim drop As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.CommandSendingEventHandler =
                                     Sub(p, task, c)
                                         ' Only the save command sent to HRCART is counted. The
                                         ' exception on the second batch stands in for the
                                         ' connection dropping after the first batch was sent.
                                         If c.CMD = "04" AndAlso c.OPT = "03" AndAlso c.TaskInfo IsNot Nothing AndAlso c.TaskInfo.Task_Module = "HRCART" Then
                                             batches += 1
                                             If batches = 2 Then Throw New IO.IOException("Connection reset by peer")
                                         End If
                                     End Sub
                                 AddHandler EntryPoint._MySocketProxy.CommandSending, drop
                                 Member(Of ToolStripButton)(frm, "tsbSave").PerformClick()
                                 Application.DoEvents()
                                 RemoveHandler EntryPoint._MySocketProxy.CommandSending, drop
                                 ' Two counted batches show that the save stopped at the failure
                                 ' and sent no further batches.
                                 Assert.Equal(2, batches)
                                 Assert.Contains("Connection reset by peer", ProgramHost.DialogTexts)
                                 ' The error text reaches the user, and no success message is
                                 ' shown for the partial save.
                                 Assert.DoesNotContain("Update Succeeded", ProgramHost.DialogTexts)
                                 ProgramHost.CloseProgram()
                             End Sub)
        Next
    End Sub
End Class
