Imports SolteZa

Public Class StateRetirementTests

    ''' <summary>
    ''' Returns the named table of the in-memory server as a list of fixed-width strings. Tests
    ''' check fields by prefix and character offset.
    ''' </summary>
    Private Shared Function Rows(ByVal table As String) As List(Of String)
        Return EntryPoint._HRServer.Table(table)
    End Function

    ''' <summary>
    ''' A folder that does not exist yet counts as zero files, so a count can be taken before the
    ''' first print creates the folder.
    ''' </summary>
    Private Shared Function FileCount(ByVal folder As String) As Integer
        Return If(Directory.Exists(folder), Directory.GetFiles(folder).Length, 0)
    End Function

    ''' <summary>Starts the program, selects the employee and opens the node's screen for them.</summary>
    Private Shared Function Open(ByVal node As String, Optional ByVal ssn As String = "123456789") As Form
        ProgramHost.StartProgram()
        ProgramHost.SelectEmployee(ssn)
        Return ProgramHost.OpenNode(node)
    End Function

    ''' <summary>
    ''' Works the Arizona line grid end to end. It filters by reporting payroll, adds a line, edits
    ''' a loaded line and deletes the other loaded line. It then checks that one save writes all
    ''' three changes to the detail table.
    ''' </summary>
    <Fact>
    Public Sub ArizonaFiltersAddsEditsAndDeletesLines()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmAZASRS = CType(Open("AZASRS"), frmAZASRS)
                             Dim g As TELTANORSystem.GUI.Controls.TELTANORGridNET = frm.grdMain
                             Assert.Equal("GARCIA", frm.txtLastName.Text.Trim)
                             ' Payroll 01 narrows the two seeded lines to one. Clearing the filter
                             ' and searching again brings both back, and all later edits work on
                             ' that full two-row grid.
                             frm.txtRepPayroll.Text = "01"
                             frm.tsbSearch.PerformClick()
                             Assert.Equal(1, g.RowCount)
                             frm.txtRepPayroll.Text = ""
                             frm.tsbSearch.PerformClick()
                             Assert.Equal(2, g.RowCount)
                             ' The added line becomes row index 2, after the two loaded lines at 0
                             ' and 1. Each cell is given as column name and value separated by a
                             ' bar.
                             frm.tsbAddLine.PerformClick()
                             For Each cell In {"RptPayroll|03", "RptYear|26", "PayrollGross|3600.00", "EmpeRetAmt|432.00", "EmprRetAmt|432.00", "RTW|D", "PayType|01", "EmpType|10"}
                                 ProgramHost.TypeInCell(g, 2, cell.Split("|"c)(0), cell.Split("|"c)(1))
                             Next
                             ' Changes the gross of the first loaded line. The detail record later
                             ' holds 3550.00 as 00000355000: eleven digits with two implied
                             ' decimals, starting at offset 42.
                             ProgramHost.TypeInCell(g, 0, "PayrollGross", "3550.00")
                             ' Delete acts on the current row, so the second loaded line is
                             ' selected first. The one OK answer covers its prompt.
                             g.CurrentCell = g.Rows(1).Cells("RptYear")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbDeleteLine.PerformClick()
                             frm.tsbSave.PerformClick()
                             Dim t As List(Of String) = Rows("D_RET_AZ_DETAIL")
                             ' Still two records after one add and one delete. The edited line
                             ' keeps key 0011234567892601, and the added one gets
                             ' 0011234567892603: district 001, the SSN, year 26 and the typed
                             ' payroll 03. The added gross 3600.00 becomes 00000360000.
                             Assert.Equal(2, t.Count)
                             Assert.Contains(t, Function(r) r.StartsWith("0011234567892601") AndAlso r.Substring(42, 11) = "00000355000")
                             Assert.Contains(t, Function(r) r.StartsWith("0011234567892603") AndAlso r.Substring(42, 11) = "00000360000")
                             ' The status texts also include the employee's name. So the first
                             ' non-blank text that is not the name must be the save result.
                             Assert.Equal("Update Successful", ServiceCreditMasterFileTests.StatusTexts(frm).First(Function(s) s <> "" AndAlso Not s.Contains("GARCIA")))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' Save and close on a changed last name must both write the master record and hide or dispose
    ''' the screen.
    ''' </summary>
    <Fact>
    Public Sub ArizonaSaveAndCloseSendsTheChangedName()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmAZASRS = CType(Open("AZASRS"), frmAZASRS)
                             frm.txtRepPayroll.Text = ""
                             frm.tsbSearch.PerformClick()
                             frm.txtLastName.Text = "GARCIA-LOPEZ"
                             frm.tsbSaveClose.PerformClick()
                             Assert.True(frm.IsDisposed OrElse Not frm.Visible)
                             ' The master record is fixed width: district and SSN, then the last
                             ' name and first name each padded with spaces, then the middle
                             ' initial. The longer last name fills its padding without shifting
                             ' the first name.
                             Assert.Equal("001123456789GARCIA-LOPEZ    MARIA           L ", Rows("D_RET_AZ_MASTER").Single())
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' Grid output must leave exactly one file in the user temp folder containing an amount of a
    ''' loaded line. Printing the form must add one file to the Print folder under the current
    ''' directory.
    ''' </summary>
    <Fact>
    Public Sub ArizonaWritesTheGridAndPrintsTheForm()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmAZASRS = CType(Open("AZASRS"), frmAZASRS)
                             frm.txtRepPayroll.Text = ""
                             frm.tsbSearch.PerformClick()
                             Dim temp As String = Path.Combine(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser, "temp")
                             ' Counted before clicking because printouts from earlier tests stay
                             ' in the same folder. The check is therefore this count plus one.
                             Dim printed As Integer = FileCount(Path.GetFullPath("Print"))
                             frm.tsbGridOutput.PerformClick()
                             frm.tsbPrintForm.PerformClick()
                             Assert.Contains("420.50", File.ReadAllText(Directory.GetFiles(temp).Single()))
                             Assert.Equal(printed + 1, FileCount(Path.GetFullPath("Print")))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' For an employee with no master record, the screen opens with the SSN shown with dashes.
    ''' Saving the two names adds that master record, and the grid must be enabled afterwards.
    ''' </summary>
    <Fact>
    Public Sub ArizonaAddsTheMasterOfAnEmployeeWithNone()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmAZASRS = CType(Open("AZASRS", "987654321"), frmAZASRS)
                             Assert.Equal("987-65-4321", frm.txtSSN.Text)
                             frm.txtLastName.Text = "NGUYEN"
                             frm.txtFirstName.Text = "DAVID"
                             frm.tsbSave.PerformClick()
                             Assert.Contains("001987654321NGUYEN          DAVID             ", Rows("D_RET_AZ_MASTER"))
                             Assert.True(frm.grdMain.Enabled)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' Two saves that each fail validation, so two OK answers are queued. The last two dialog texts
    ''' must be the empty-name message, then the pay type rule naming the 1-based row.
    ''' </summary>
    <Fact>
    Public Sub ArizonaRefusesAnEmptyLastNameAndABadPayType()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmAZASRS = CType(Open("AZASRS"), frmAZASRS)
                             frm.txtRepPayroll.Text = ""
                             frm.tsbSearch.PerformClick()
                             frm.txtLastName.Text = ""
                             ProgramHost.AnswerDialogs(DialogResult.OK, DialogResult.OK)
                             frm.tsbSave.PerformClick()
                             frm.txtLastName.Text = "GARCIA"
                             ' Pay type 12 lies outside the allowed 01 to 09, so the second save
                             ' is refused as well.
                             ProgramHost.TypeInCell(frm.grdMain, 0, "PayType", "12")
                             frm.tsbSave.PerformClick()
                             Assert.Equal({"The Last Name field cannot be space.", "Row 1: Valid Pay Types are '01' - '09'"}, ProgramHost.DialogTexts.Skip(ProgramHost.DialogTexts.Count - 2))
                             ' Neither refused save reached the server: the first stored line
                             ' still has its key and pay type 01 at offset 115.
                             Assert.StartsWith("0011234567892601", Rows("D_RET_AZ_DETAIL")(0))
                             Assert.Equal("01", Rows("D_RET_AZ_DETAIL")(0).Substring(115, 2))
                             ' The screen still holds unsaved edits, so a plain close would
                             ' prompt. The shared helper closes it without saving before the
                             ' program ends.
                             ServiceCreditMasterFileTests.CloseUnsaved(frm)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' The master-only screen edits the first name of an existing record and saves. It then opens
    ''' the screen again for a second employee and adds that employee's record with save and close.
    ''' </summary>
    <Fact>
    Public Sub ArizonaMasterAddsAndChangesTheName()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmAZMaster = CType(Open("AZMAST"), frmAZMaster)
                             Assert.Equal("MARIA", frm.txtFirstName.Text.Trim)
                             frm.txtFirstName.Text = "MARIE"
                             frm.tsbSave.PerformClick()
                             Assert.Equal("001123456789GARCIA          MARIE           L ", Rows("D_RET_AZ_MASTER").Single())
                             ' Switching the selected employee and opening the node again yields a
                             ' separate form for the new SSN. Its save adds a second master record
                             ' and leaves the first unchanged.
                             ProgramHost.SelectEmployee("987654321")
                             Dim other As frmAZMaster = CType(ProgramHost.OpenNode("AZMAST"), frmAZMaster)
                             other.txtLastName.Text = "NGUYEN"
                             other.txtFirstName.Text = "DAVID"
                             other.tsbSaveClose.PerformClick()
                             Assert.Contains("001987654321NGUYEN          DAVID             ", Rows("D_RET_AZ_MASTER"))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub UtahShowsTheSystemAndEditsNameAndLines()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmUTOP01 = CType(Open("UTOP01"), frmUTOP01)
                             Dim g As TELTANORSystem.GUI.Controls.TELTANORGridNET = frm.grdMain
                             ' The header shows the district code, retirement system and fund of
                             ' the loaded employee, and the grid starts with two lines.
                             Assert.Equal({"01", "11", "TIER"}, {frm.txtDistCode.Text, frm.txtRetSys.Text, frm.txtFund.Text})
                             Assert.Equal(2, g.RowCount)
                             frm.txtMiddleInit.Text = "R"
                             frm.tsbAddLine.PerformClick()
                             ' Nine cells fill the added line at row index 2, including hourly
                             ' rate and taxable gross, which the Utah save requires.
                             For Each cell In {"RptMonth|03", "RptYear|26", "RS|11", "AC|01", "CC|01", "PaylineRetGross|4300.00", "HourlyRate|26.8750", "PayrollGross|4300.00", "PayrollTaxableGross|4100.00"}
                                 ProgramHost.TypeInCell(g, 2, cell.Split("|"c)(0), cell.Split("|"c)(1))
                             Next
                             ProgramHost.TypeInCell(g, 0, "PayrollGross", "4250.00")
                             g.CurrentCell = g.Rows(1).Cells("RptMonth")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbDeleteLine.PerformClick()
                             Dim temp As String = Path.Combine(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser, "temp")
                             Dim printed As Integer = FileCount(Path.GetFullPath("Print"))
                             frm.tsbSave.PerformClick()
                             frm.tsbGridOutput.PerformClick()
                             frm.tsbPrintForm.PerformClick()
                             ' Unlike the Arizona master, the Utah master key has a 0 after the
                             ' SSN, and the middle initial typed above is stored at the end.
                             Assert.Equal("0011234567890GARCIA          MARIA           R ", Rows("D_UT_RET_MASTER").Single())
                             Dim t As List(Of String) = Rows("D_UT_RET_DETAIL")
                             Assert.Equal(2, t.Count)
                             ' Utah detail keys carry the same extra character, and the gross uses
                             ' the same eleven-digit form at offset 47: 4250.00 is stored as
                             ' 00000425000.
                             Assert.Contains(t, Function(r) r.StartsWith("00112345678902601") AndAlso r.Substring(47, 11) = "00000425000")
                             Assert.Contains(t, Function(r) r.StartsWith("00112345678902603") AndAlso r.Substring(47, 11) = "00000430000")
                             ' Grid output writes one file to the temp folder, and printing adds
                             ' one file to the Print folder, both after the save.
                             Assert.Equal(1, FileCount(temp))
                             Assert.Equal(printed + 1, FileCount(Path.GetFullPath("Print")))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' Clearing the hourly rate of the first loaded line makes save stop with a message that names
    ''' row 1. One OK answer covers that message.
    ''' </summary>
    <Fact>
    Public Sub UtahRefusesALineWithoutItsHourlyRate()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmUTOP01 = CType(Open("UTOP01"), frmUTOP01)
                             ProgramHost.TypeInCell(frm.grdMain, 0, "HourlyRate", "")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbSave.PerformClick()
                             Assert.Equal("Row 1: The Hourly Rate field cannot be space.", ProgramHost.DialogTexts.Last())
                             ServiceCreditMasterFileTests.CloseUnsaved(frm)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' Calls the Arizona server layer directly with no form. A line that cannot be sent must make
    ''' the update fail with an error text. The next read must still work and return only the two
    ''' stored lines, so the failed request changed nothing.
    ''' </summary>
    <Fact>
    Public Sub ArizonaLineSaveThatCannotBeSentFailsAndLeavesTheCallsFree()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim data As New ArizonaServerCalls.RetDetailData With {.District = "001", .SSN = "123456789"}
                             Assert.True(ArizonaServerCalls.GetRetDetailRecord(data))
                             ' An added line without its pay period end cannot be put into the request.
                             Dim row As System.Data.DataRow = data.RetDetailTable.NewRow()
                             ' The new row gets only a sequence number from the data object, with
                             ' every other column left empty.
                             row("SeqNo") = data.GetNextSeqNum
                             data.RetDetailTable.Rows.Add(row)
                             Assert.False(ArizonaServerCalls.UpdateRetDetailRecord(data))
                             Assert.NotEqual("", data.DBError)
                             Assert.True(ArizonaServerCalls.GetRetDetailRecord(data))
                             Assert.Equal(2, data.RetDetailTable.Rows.Count)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' A name change saves without a prior search. Reopening, changing the first name and closing
    ''' brings a save prompt. The Yes answer saves, disposes the form and keeps the earlier last
    ''' name.
    ''' </summary>
    <Fact>
    Public Sub ArizonaSavesTheChangedNameWithoutASearch()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmAZASRS = CType(Open("AZASRS"), frmAZASRS)
                             frm.txtLastName.Text = "GARCIA-LOPEZ"
                             frm.tsbSave.PerformClick()
                             Assert.Equal("001123456789GARCIA-LOPEZ    MARIA           L ", Rows("D_RET_AZ_MASTER").Single())
                             frm.Close()
                             frm = CType(ProgramHost.OpenNode("AZASRS"), frmAZASRS)
                             frm.txtFirstName.Text = "MARIE"
                             ProgramHost.AnswerDialogs(DialogResult.Yes)
                             frm.Close()
                             Assert.True(frm.IsDisposed)
                             Assert.Equal("001123456789GARCIA-LOPEZ    MARIE           L ", Rows("D_RET_AZ_MASTER").Single())
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' For each of the two columns, a changed value on a loaded line makes closing ask to save.
    ''' Cancel must keep the form alive. Each pass starts the program again because the loop ends
    ''' with CloseProgram.
    ''' </summary>
    <Fact>
    Public Sub ArizonaAsksToSaveAChangedTypeOrPeriodEnd()
        ProgramHost.OnUI(Sub()
                             For Each cell In {"PayPeriodEnd|02/15/2026", "TransactionType|Service"}
                                 Dim frm As frmAZASRS = CType(Open("AZASRS"), frmAZASRS)
                                 frm.txtRepPayroll.Text = ""
                                 frm.tsbSearch.PerformClick()
                                 ProgramHost.TypeInCell(frm.grdMain, 0, cell.Split("|"c)(0), cell.Split("|"c)(1))
                                 ProgramHost.AnswerDialogs(DialogResult.Cancel)
                                 frm.Close()
                                 Assert.False(frm.IsDisposed, cell)
                                 ServiceCreditMasterFileTests.CloseUnsaved(frm)
                                 ProgramHost.CloseProgram()
                             Next
                         End Sub)
    End Sub

    ''' <summary>
    ''' The added contribution line leaves out the ACR and return-to-work cells, yet the save must
    ''' still store a record keyed with payroll 03.
    ''' </summary>
    <Fact>
    Public Sub ArizonaSavesAContributionLineWithNoAcrAndNoReturnToWork()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmAZASRS = CType(Open("AZASRS"), frmAZASRS)
                             frm.txtRepPayroll.Text = ""
                             frm.tsbSearch.PerformClick()
                             frm.tsbAddLine.PerformClick()
                             For Each cell In {"RptPayroll|03", "RptYear|26", "PayrollGross|3600.00", "EmpeRetAmt|432.00", "EmprRetAmt|432.00", "PayType|01", "EmpType|10"}
                                 ProgramHost.TypeInCell(frm.grdMain, 2, cell.Split("|"c)(0), cell.Split("|"c)(1))
                             Next
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbSave.PerformClick()
                             Assert.Contains(Rows("D_RET_AZ_DETAIL"), Function(r) r.StartsWith("0011234567892603"))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    ''' <summary>
    ''' A four-digit contract is stored right-aligned in eight characters at offset 34, padded with
    ''' spaces. Changing it on the saved line and saving again must store it the same way, so an
    ''' update pads like an add.
    ''' </summary>
    <Fact>
    Public Sub ArizonaSendsAChangedShortContractAlignedAsAnAddedOne()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmAZASRS = CType(Open("AZASRS"), frmAZASRS)
                             Dim contract As Func(Of String) = Function() Rows("D_RET_AZ_DETAIL").Single(Function(r) r.StartsWith("0011234567892603")).Substring(34, 8)
                             frm.txtRepPayroll.Text = ""
                             frm.tsbSearch.PerformClick()
                             frm.tsbAddLine.PerformClick()
                             For Each cell In {"TransactionType|Service", "RptPayroll|03", "RptYear|26", "RptContract|1234", "EmpeRetAmt|100.00", "PayType|01", "EmpType|10"}
                                 ProgramHost.TypeInCell(frm.grdMain, 2, cell.Split("|"c)(0), cell.Split("|"c)(1))
                             Next
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbSave.PerformClick()
                             Assert.Equal("    1234", contract())
                             ProgramHost.TypeInCell(frm.grdMain, 2, "RptContract", "5678")
                             frm.tsbSave.PerformClick()
                             Assert.Equal("    5678", contract())
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub ArizonaSearchClickedAgainWhileTheFirstWaitsShowsEachLineOnce()
        ProgramHost.OnUI(Sub()
                             Dim frm As frmAZASRS = CType(Open("AZASRS"), frmAZASRS)
                             frm.txtRepPayroll.Text = ""
                             ' BeginInvoke queues a second search click, which runs once the first
                             ' search lets messages through. The grid must still end with two
                             ' rows, not a duplicate of each line.
                             frm.BeginInvoke(New Action(Sub() frm.tsbSearch.PerformClick()))
                             frm.tsbSearch.PerformClick()
                             ' DoEvents runs the queued click if the first search did not already
                             ' process messages.
                             Application.DoEvents()
                             Assert.Equal(2, frm.grdMain.RowCount)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

End Class
