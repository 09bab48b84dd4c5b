Imports System.Reflection
Imports SolteZa

Public Class CartScreenTests

    ''' <summary>Starts the program, selects GARCIA and opens the node's screen.</summary>
    Private Shared Function Open(Of T As Form)(ByVal node As String) As T
        ' A fresh program start comes first, then the employee with SSN 123456789 is selected, so
        ' every screen opened here loads that employee's records.
        ProgramHost.StartProgram()
        ProgramHost.SelectEmployee("123456789")
        Dim f As T = CType(ProgramHost.OpenNode(node), T)
        ' DoEvents runs the messages already posted before the screen is inspected. The socket
        ' proxy posts its replies with BeginInvoke after SendCommand returns, so those are among
        ' them.
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Raises a control event handler of the form as the control would.</summary>
    Private Shared Sub Raise(ByVal f As Form, ByVal handler As String)
        ' GetMethod with NonPublic and Instance finds only methods declared on the form's own
        ' runtime type. If the name is wrong it returns Nothing, and Invoke then throws
        ' NullReferenceException. The form itself is passed as sender, with EventArgs.Empty.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
    End Sub

    Private Shared Function Rows(ByVal table As String) As List(Of String)
        ' Each stored row is kept when its text contains 123456789 anywhere and it does not begin
        ' with "002". Counts and Single checks therefore cover only those rows. The accumulator
        ' test narrows further to rows that begin with "001".
        Return EntryPoint._HRServer.Table(table).Where(Function(r) r.Contains("123456789") AndAlso Not r.StartsWith("002")).ToList()
    End Function

    ''' <summary>Runs act on the dialog of type T once it is shown (the caller then opens it modally).</summary>
    Private Shared Sub WhenShown(Of T As Form)(ByVal act As Action(Of T))
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing inside a modal dialog's
        ' message loop. That is why this must be called before the click that opens the dialog:
        ' ShowDialog does not return until the dialog closes.
        Dim tm As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim d As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If d Is Nothing Then Return
                                ' The timer stops before act runs. Otherwise a click inside act
                                ' that blocks, such as one that closes or reopens a modal window,
                                ' would let later ticks run act a second time.
                                tm.Stop()
                                act(d)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Closes the program; prompts its closing screens show are not kept for the next test.</summary>
    Private Shared Sub Finish()
        ' Closing can raise prompts, for example about unsaved changes. Their texts are recorded
        ' in DialogTexts. Clearing it here keeps Assert.Empty and Single checks in the next test
        ' from seeing them.
        ProgramHost.CloseProgram()
        ProgramHost.DialogTexts.Clear()
    End Sub

    ''' <summary>The text of the screen's status message panel.</summary>
    Private Shared Function Status(ByVal f As Form) As String
        ' Only StatusStrips placed directly in the form's Controls are searched, which is where
        ' the status strip manager adds them. First throws if no item is named "MessagePanel".
        Return f.Controls.OfType(Of StatusStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).First(Function(i) i.Name = "MessagePanel").Text
    End Function

    <Fact>
    Public Sub RetirementControlLoadsEditsSavesAndAsksBeforeClosing()
        ProgramHost.OnUI(Sub()
                             ' The seeded control record for this employee has this position name,
                             ' member code "01" and a single payroll code, REGPAY.
                             Dim f As frmCARTCTL = Open(Of frmCARTCTL)("CARTCTL")
                             Assert.Equal("TEACHER GRADE 3", f.qtbPositionName.Text)
                             Assert.Equal("01", f.qcbRetSysMemberCode.SelectedValue)
                             Assert.Equal("REGPAY", f.qgPayrollCodes.Rows(0).Cells(0).Value)
                             ' Add OVTIME in the edit dialog, remove REGPAY, save.
                             WhenShown(Of frmCARTCTLEdit)(Sub(d)
                                                              ' FindString returns the index of the first item
                                                              ' that begins with "OVTIME", or -1 if there is none.
                                                              d.qcbPseudo.SelectedIndex = d.qcbPseudo.FindString("OVTIME")
                                                              ' Save, edit, then Save & Return: the second save changes the added row.
                                                              d.tsbSave.PerformClick()
                                                              d.qtbUserNote.Text = "NIGHT"
                                                              d.tsbSaveClose.PerformClick()
                                                          End Sub)
                             f.tsbAddRow.PerformClick()
                             ' Two rows here shows that the second save in the dialog changed the
                             ' row added by the first save and did not add another one.
                             Assert.Equal(2, f.qgPayrollCodes.Rows.Count)
                             Assert.Equal("OVTIME", f.qgPayrollCodes.Rows(1).Cells(0).Value.ToString.Trim)
                             ' Row 0 (REGPAY) is made current so the delete removes it. That
                             ' leaves OVTIME as row 0, which the following edit then targets.
                             f.qgPayrollCodes.CurrentCell = f.qgPayrollCodes.Rows(0).Cells(0)
                             f.tsbDeleteRow.PerformClick()
                             WhenShown(Of frmCARTCTLEdit)(Sub(d)
                                                              d.qtbUserNote.Text = "SUMMER"
                                                              d.tsbSaveClose.PerformClick()
                                                          End Sub)
                             f.tsbEditRow.PerformClick()
                             ' Column 10 of the payroll-code grid holds the user note typed in the
                             ' edit dialog.
                             Assert.Equal("SUMMER", f.qgPayrollCodes.Rows(0).Cells(10).Value)
                             f.tsbSave.PerformClick()
                             ' Single fails if the save appended a second control row for the
                             ' employee instead of replacing the stored one.
                             Dim stored As String = Rows("RCACONTROL").Single()
                             Assert.Contains("OVTIME", stored)
                             Assert.DoesNotContain("REGPAY", stored)
                             Assert.Contains("SUMMER", stored)
                             ' A member code without OVTIME marks the row pink.
                             f.qcbRetSysMemberCode.SelectedValue = "02"
                             ' Setting SelectedValue from code does not raise
                             ' SelectionChangeCommitted, which Windows Forms raises only on a
                             ' user's choice. The handler is therefore invoked directly.
                             Raise(f, "qcbRetSysMemberCode_SelectionChangeCommitted")
                             Assert.Equal(Drawing.Color.Pink, f.qgPayrollCodes.Rows(0).DefaultCellStyle.BackColor)
                             ' Closing with that change unsaved asks first; Yes stays.
                             ProgramHost.AnswerDialogs(DialogResult.Yes)
                             f.tsbClose.PerformClick()
                             Assert.Contains("changes", ProgramHost.DialogTexts.Single())
                             Assert.False(f.IsDisposed)
                             ' Printing happens while the member-code change is still unsaved. Any
                             ' prompt raised when Finish closes the program is cleared there.
                             f.tsbPrintForm.PerformClick()
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AccumulatorsShowLinesAndTotalsAndSaveEdits()
        ProgramHost.OnUI(Sub()
                             Dim f As frmCARTACC = Open(Of frmCARTACC)("CARTACC")
                             f.cboRetSystem.SelectedValue = "01"
                             f.cboRetAC.SelectedValue = "01"
                             ' Both selections must be made before Select loads the lines. Here
                             ' that gives two lines for district 001.
                             f.btnSelect.PerformClick()
                             Assert.Equal(2, f.grdMain.RowCount)
                             ' The all-districts total is 5.00 more than this district's (27.50 −
                             ' 22.50), and the label names district 002 as the other one.
                             Assert.Contains("22.50", f.txtDistTotal.Text)
                             Assert.Contains("27.50", f.txtAllTotal.Text)
                             Assert.Contains("002", f.lblOtherDist.Text)
                             Assert.Equal("09/15/2025", f.grdMain.Rows(0).Cells(1).FormattedValue)
                             f.grdMain.CurrentCell = f.grdMain.Rows(0).Cells(1)
                             ' After the first line is deleted and a line is added, the new line
                             ' is row 1, which is why both typed cells and the date check address
                             ' row 1.
                             f.tsbDeleteRow.PerformClick()
                             f.tsbAddRow.PerformClick()
                             ProgramHost.TypeInCell(f.grdMain, 1, "Date", "11/02/2025")
                             ProgramHost.TypeInCell(f.grdMain, 1, "Units", "7.25")
                             Assert.Equal("11/02/2025", f.grdMain.Rows(1).Cells(1).FormattedValue)
                             f.tsbSave.PerformClick()
                             Dim mine As List(Of String) = Rows("D_RCA_ACCUM").Where(Function(r) r.StartsWith("001")).ToList()
                             Assert.Equal(2, mine.Count)
                             ' The stored row carries the typed values: 11/02/2025 appears as
                             ' 20251102, and 7.25 units appears as 000000725, a fixed width with
                             ' the last two digits after the point.
                             Assert.Contains(mine, Function(r) r.Contains("20251102000000725"))
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AppointmentsCloseUntouchedWithoutAskingAndShowATypedRateFormatted()
        ProgramHost.OnUI(Sub()
                             ' Calling AnswerDialogs with no answer before anything opens lets the
                             ' Assert.Empty below prove that closing an untouched screen shows no
                             ' prompt at all.
                             ProgramHost.AnswerDialogs()
                             Dim f As frmCARTAI = Open(Of frmCARTAI)("CARTAI")
                             f.Close()
                             Application.DoEvents()
                             Assert.True(f.IsDisposed)
                             Assert.Empty(ProgramHost.DialogTexts)
                             f = CType(ProgramHost.OpenNode("CARTAI"), frmCARTAI)
                             f.qmbRate1.Focus()
                             f.qmbRate1.Text = "1234.5"
                             ' Moving focus away from the rate field is what the test relies on to
                             ' trigger formatting. "1234.5" must then read "1,234.50".
                             f.qtbCovCode1.Focus()
                             Assert.Equal("1,234.50", f.qmbRate1.Text)
                             ' Yes is set before Finish so any prompt raised when the edited
                             ' screen closes is answered.
                             ProgramHost.AnswerDialogs(DialogResult.Yes)
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AppointmentsAddRemoveDeleteAllAndSave()
        ProgramHost.OnUI(Sub()
                             Dim f As frmCARTAI = Open(Of frmCARTAI)("CARTAI")
                             Assert.Equal(1, f.qgDetails.Rows.Count)
                             ' The date and appointment ID typed into the entry fields make up the
                             ' new row that Add Row appends to the one seeded row.
                             f.qdpEffDate1.DateOnScreen = New Date(2026, 1, 5)
                             f.qtbApptID1.Text = "2000000002"
                             f.tsbAddRow.PerformClick()
                             Assert.Equal(2, f.qgDetails.Rows.Count)
                             f.qgDetails.CurrentCell = f.qgDetails.Rows(0).Cells(1)
                             ' Edit Row loads row 0 into the entry fields. Update Row writes the
                             ' changed coverage code back to that row before the save.
                             f.tsbEditRow.PerformClick()
                             f.qtbCovCode1.Text = "77777"
                             f.tsbUpdateRow.PerformClick()
                             f.tsbSaveAndStay.PerformClick()
                             Assert.Equal(2, Rows("D_PERS_APPT").Count)
                             Assert.Contains(Rows("D_PERS_APPT"), Function(r) r.Contains("77777"))
                             ProgramHost.AnswerDialogs(DialogResult.Yes)
                             f.qgDetails.CurrentCell = f.qgDetails.Rows(0).Cells(1)
                             ' The deletion confirmation is answered Yes, leaving one row. Delete
                             ' All, also confirmed, followed by a save must leave no stored
                             ' appointment rows.
                             f.tsbDeleteRow.PerformClick()
                             Assert.Equal(1, f.qgDetails.Rows.Count)
                             ProgramHost.AnswerDialogs(DialogResult.Yes)
                             f.tsbDeleteAll.PerformClick()
                             f.tsbSaveAndStay.PerformClick()
                             Assert.Empty(Rows("D_PERS_APPT"))
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub SubstitutesShowTotalsAndSaveEdits()
        ProgramHost.OnUI(Sub()
                             Dim f As frmCARTSUB = Open(Of frmCARTSUB)("CARTSUB")
                             ' The count skips the grid's new-row placeholder, so only the two
                             ' seeded substitute rows are counted. Their totals show as 2.00 days
                             ' and 450.00 gross.
                             Assert.Equal(2, f.qgSubs.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                             Assert.Equal("2.00", f.qtbDaysThis.Text.Trim)
                             Assert.Equal("450.00", f.qtbGrossThis.Text.Trim)
                             f.qgSubs.CurrentCell = f.qgSubs.Rows(1).Cells(1)
                             f.tsbDeleteRow.PerformClick()
                             f.tsbSave.PerformClick()
                             Assert.Single(Rows("D_RCA_SUBS"))
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersIdAndMR87EditSaveAndToggleReported()
        ProgramHost.OnUI(Sub()
                             Dim p As frmCARTPI = Open(Of frmCARTPI)("CARTPI")
                             Assert.Equal("8012345678", p.qtbId.Text.Trim)
                             p.qtbId.Text = "8099999999"
                             p.tsbSaveAndStay.PerformClick()
                             ' Single shows the save replaced the employee's one cross-reference
                             ' row instead of adding a second.
                             Assert.Contains("8099999999", Rows("D_PERS_ID_XREF").Single())
                             Dim m As frmCARTMR87 = CType(ProgramHost.OpenNode("CARTMR87"), frmCARTMR87)
                             Assert.Equal(1, m.grdMain.Rows.Count)
                             ' The first click on Reported fills the batch with "0042". The second
                             ' click comes before the name edit is saved.
                             m.tsbReported.PerformClick()
                             Assert.Equal("0042", m.grdMain.Rows(0).Cells("Batch").Value.ToString.Trim)
                             m.tsbReported.PerformClick()
                             ProgramHost.TypeInCell(m.grdMain, 0, "LastName", "GARCIA-LEE")
                             m.tsbSaveAndStay.PerformClick()
                             ' The stored MR87 rows are narrowed to the one whose character at
                             ' position 58 (Mid is 1-based) is not "R". Single fails if there is
                             ' not exactly one such row.
                             Assert.Contains("GARCIA-LEE", Rows("D_MR87_TRANS").Single(Function(r) Mid(r, 58, 1) <> "R"))
                             ' Save & Return closes without asking to save again.
                             ProgramHost.TypeInCell(m.grdMain, 0, "LastName", "GARCIA")
                             ' No answer is set, so Assert.Empty shows Save & Return closed the
                             ' screen without raising any prompt.
                             ProgramHost.AnswerDialogs()
                             m.tsbSaveAndReturn.PerformClick()
                             Assert.Empty(ProgramHost.DialogTexts)
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub CalSTRSMasterShowsAndSavesTheName()
        ProgramHost.OnUI(Sub()
                             Dim f As frmCALSTRSRetMaster = Open(Of frmCALSTRSRetMaster)("CALSTRSRM")
                             Assert.Equal("GARCIA", f.qtxtLastName.Text.Trim)
                             f.qtxtLastName.Text = "GARCIA LOPEZ"
                             ' The save confirms with a message box that is answered OK. Its text
                             ' must mention "Update Succeeded".
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             f.tsbSave.PerformClick()
                             Assert.Contains("Update Succeeded", ProgramHost.DialogTexts.Single())
                             Assert.Contains("GARCIA LOPEZ", Rows("RET_CA_MASTER_STRS").Single())
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub EachScreenWalksTheEmployeesPrintsAndOutputsItsGrid()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ' The search must yield 123456789 and 987654321, with 987654321 last,
                             ' since Last and then Previous must land on them in that order.
                             ProgramHost.Search("External Ref", "1002")
                             ProgramHost.AnswerDialogs()
                             ' CreateDirectory makes sure the Print folder exists and returns it,
                             ' so the count of files already there is taken even on a first run.
                             Dim printed As Integer = Directory.CreateDirectory(Path.GetFullPath("Print")).GetFiles().Length
                             For Each node As String In {"CARTCTL", "CARTACC", "CARTAI", "CARTSUB", "CARTPI", "CARTMR87", "CALSTRSRM"}
                                 Dim f As Form = ProgramHost.OpenNode(node)
                                 ' Visual Basic keeps a WithEvents control in a private field
                                 ' named with a leading underscore, so the button is found by
                                 ' reflection. Several names can be given because screens name
                                 ' their print button differently. First throws if none of the
                                 ' names exists.
                                 Dim Click = Sub(names As String()) CType(names.Select(Function(n) f.GetType().GetField("_" & n, BindingFlags.NonPublic Or BindingFlags.Instance)).First(Function(x) x IsNot Nothing).GetValue(f), ToolStripItem).PerformClick()
                                 Click({"tsbLast"})
                                 ' CallByName reads CurrentEmployee late-bound, because the
                                 ' variable is typed only as Form.
                                 Assert.Equal("987654321", CType(CallByName(f, "CurrentEmployee", CallType.Get), Employee.EMP_DATA).SSN)
                                 Click({"tsbPrevious"})
                                 Assert.Equal("123456789", CType(CallByName(f, "CurrentEmployee", CallType.Get), Employee.EMP_DATA).SSN)
                                 Click({"tsbPrintForm", "tsbPrintScreen"})
                                 If f.GetType().GetField("_tsbGridOutput", BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing Then Click({"tsbGridOutput"})
                                 f.Close()
                             Next
                             ' Eleven new files are expected: one print from each of the seven
                             ' screens plus four grid outputs, made by the screens that have a
                             ' tsbGridOutput button.
                             Assert.Equal(printed + 7 + 4, Directory.GetFiles(Path.GetFullPath("Print")).Length)
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub RequiredFieldsLeftEmptyAreRefusedWithTheScreensMessage()
        ProgramHost.OnUI(Sub()
                             Dim p As frmCARTPI = Open(Of frmCARTPI)("CARTPI")
                             p.qtbId.Text = "80123"
                             p.tsbSaveAndStay.PerformClick()
                             ' A five-digit ID is refused with this status text, and the stored ID
                             ' keeps its ten-digit value.
                             Assert.Equal("You must enter all 10 digits of the PERS ID", Status(p))
                             Assert.Contains("8012345678", Rows("D_PERS_ID_XREF").Single())
                             Dim c As frmCARTCTL = CType(ProgramHost.OpenNode("CARTCTL"), frmCARTCTL)
                             c.qcbRetSysMemberCode.SelectedValue = ""
                             c.tsbSave.PerformClick()
                             Assert.Equal("Please choose a Member Code", Status(c))
                             Dim a As frmCARTAI = CType(ProgramHost.OpenNode("CARTAI"), frmCARTAI)
                             a.qdpEffDate1.DateOnScreen = New Date(2026, 1, 5)
                             ' An effective date without an appointment ID must be refused, so the
                             ' grid keeps its single seeded row.
                             a.tsbAddRow.PerformClick()
                             Assert.Equal("Appointment ID is required", Status(a))
                             Assert.Equal(1, a.qgDetails.Rows.Count)
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub ReadOnlyNodeOpensTheScreenForViewingOnly()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram(user:="HRVIEW")
                             ProgramHost.SelectEmployee("123456789")
                             Dim c As frmCARTCTL = CType(ProgramHost.OpenNode("CARTCTL"), frmCARTCTL)
                             Assert.False(c.tsbSave.Enabled)
                             Assert.False(c.tsbAddRow.Enabled)
                             ' Calling SaveData directly still returns False, so the view-only
                             ' rule is enforced in the save itself and not only by the disabled
                             ' buttons.
                             Assert.False(c.SaveData())
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AnEmployeeWithoutRecordsShowsEmptyScreens()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("987654321")
                             Dim c As frmCARTCTL = CType(ProgramHost.OpenNode("CARTCTL"), frmCARTCTL)
                             Assert.Equal("", c.qtbPositionName.Text)
                             ' An employee with no stored records still opens the screens. The
                             ' checks count only real rows, leaving out the placeholder row.
                             Assert.Equal(0, c.qgPayrollCodes.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                             Dim s As frmCARTSUB = CType(ProgramHost.OpenNode("CARTSUB"), frmCARTSUB)
                             Assert.Equal(0, s.qgSubs.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AControlSaveWhoseSendFailsSaysWhyAndTheNextSaveGoesThrough()
        ProgramHost.OnUI(Sub()
                             Dim f As frmCARTCTL = Open(Of frmCARTCTL)("CARTCTL")
                             ' The connection drops while the save is sent, then comes back.
                             Dim drop As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.CommandSendingEventHandler = Sub(s, t, c) Throw New IOException("The connection to the server was lost.")
                             AddHandler EntryPoint._MySocketProxy.CommandSending, drop
                             f.tsbSave.PerformClick()
                             ' The handler is removed at once so the second save reaches the
                             ' server. It must then report success.
                             RemoveHandler EntryPoint._MySocketProxy.CommandSending, drop
                             Assert.Equal("Save failed.  The connection to the server was lost.", Status(f))
                             f.tsbSave.PerformClick()
                             Assert.Equal("Save succeeded", Status(f))
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub APseudocodeSearchTheServerRefusesKeepsTheServersMessage()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ' Once the pseudocode table is emptied, the search finds nothing. The
                             ' server's reply text "No data found" must be kept unchanged in the
                             ' shared error field.
                             EntryPoint._HRServer.Table("M_RCA_PSEUDOCODE").Clear()
                             GlobalServerCalls.GetM_RCA_PSEUDOCODEs(EntryPoint._MySocketProxy, New GlobalServerCalls.M_RCA_PSEUDOCODESearchParms)
                             Assert.Equal("No data found", GlobalServerCalls._GetM_RCA_PSEUDOCODEResultErrorMsg)
                             Finish()
                         End Sub)
    End Sub
End Class
