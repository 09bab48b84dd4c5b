Imports System.Configuration
Imports SolteZa

''' <summary>Retirement data (RCA002), comments, retirement master and OP49, quick peeks, PYHDATE range, rates.</summary>
Public Class RetirementDataTests

    ''' <summary>Opens a node for employee 123456789 of the program just started.</summary>
    Private Shared Function Open(ByVal id As String) As Form
        ProgramHost.StartProgram()
        ProgramHost.SelectEmployee("123456789")
        Dim f As Form = ProgramHost.OpenNode(id)
        Pump()
        Return f
    End Function

    ''' <summary>Lets the server replies that come after a command has been sent arrive.</summary>
    Private Shared Sub Pump()
        ' Busy-waits for 300 ms of wall-clock time, calling DoEvents so the message loop keeps
        ' handling incoming replies and UI updates. A reply that arrives later than that window is
        ' not waited for, and the caller's asserts then see the form as it was.
        Dim until As Date = Now.AddMilliseconds(300)
        Do While Now < until
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>Runs act on the next open form of type T (a modal dialog) once it is shown.</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal act As Action(Of T))
        ' A Windows Forms timer ticks on the UI thread every 50 ms, so it can find the dialog
        ' while the modal loop started by the next click is still running. OnDialog must therefore
        ' be called before the click that opens the dialog, because that click does not return
        ' until the dialog closes.
        Dim tm As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' Only a visible form counts, so a form of type T that exists but
                                ' is not shown yet is skipped until a later tick. When several
                                ' match, the first one in OpenForms order is used.
                                Dim f As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If f Is Nothing Then Return
                                ' The timer is stopped before act runs, so the handler cannot fire
                                ' again while act works, for example while act clicks Save on the
                                ' dialog.
                                tm.Stop()
                                act(f)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>The text of a form's status message panel.</summary>
    Private Shared Function Status(ByVal f As Form) As String
        ' First throws when no status strip item is named MessagePanel. A form without that panel
        ' therefore fails the test instead of yielding empty text.
        Return f.Controls.OfType(Of StatusStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).First(Function(i) i.Name = "MessagePanel").Text
    End Function

    Private Shared Function Table(ByVal name As String) As List(Of String)
        ' Each entry of the named server table is one record kept as a single string. Tests read
        ' its fields by position, with Mid counting from 1 and Substring or indexing counting from
        ' 0.
        Return EntryPoint._HRServer.Table(name)
    End Function

    <Fact>
    Public Sub RCA002EditsSavesAndPrintsRetireeLine()
        ProgramHost.OnUI(Sub()
                             Dim f As frmRCA002 = CType(Open("RCA002"), frmRCA002)
                             Dim g As DataGridView = f.RCA002.qgDetails
                             Assert.Equal(2, g.RowCount)
                             ' The row whose fifth cell is "L" is looked up rather than taken by
                             ' row order. The cursor goes to its third cell so that Edit loads
                             ' that row, as the first-name assert then checks.
                             Dim row As DataGridViewRow = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(4).Value) = "L")
                             g.CurrentCell = row.Cells(2)
                             f.tsbEditRow.PerformClick()
                             Assert.Equal("MARIA", f.RCA002.qtbFirstName.Text)
                             f.RCA002.qtbFirstName.Text = "MARIE"
                             ' The edit goes through Update and then SaveAndStay. The form stays
                             ' open, so its status panel and its grid can still be checked after
                             ' the save.
                             f.tsbUpdateRow.PerformClick()
                             f.tsbSaveAndStay.PerformClick()
                             Assert.Equal("Save succeeded", Status(f))
                             ' There are still two records after the save, so the edit replaced a
                             ' record rather than adding one. Characters 48 to 77 hold the first
                             ' name and characters 78 to 107 hold the field that matched "L",
                             ' counting from 1.
                             Assert.Equal(2, Table("D_MASTER_PERS").Count)
                             Assert.Contains(Table("D_MASTER_PERS"), Function(r) Mid(r, 48, 30).Trim = "MARIE" AndAlso Mid(r, 78, 30).Trim = "L")
                             f.tsbPrintScreen.PerformClick()
                             ' The screen print goes to the PrintOutputFolder setting, or to a
                             ' Print folder under the current directory when that setting is
                             ' missing. A PNG named after the form and written within the last
                             ' minute shows that this click produced it.
                             Dim folder As String = If(ConfigurationManager.AppSettings("PrintOutputFolder"), IO.Path.Combine(Environment.CurrentDirectory, "Print"))
                             Assert.True(IO.Directory.GetFiles(folder, f.Name & "_*.png").Any(Function(p) IO.File.GetLastWriteTime(p) > Now.AddMinutes(-1)))
                             ' Deleting all rows is an unsaved change: Refresh asks first, and No keeps the grid empty.
                             ProgramHost.AnswerDialogs(DialogResult.Yes, DialogResult.No)
                             ' The queued answers are used in the order the prompts appear, so Yes
                             ' answers this delete and No answers the later Refresh prompt.
                             f.tsbDeleteAll.PerformClick()
                             f.tsbRefresh.PerformClick()
                             Assert.Equal(0, g.RowCount)
                             ' Each test closes the program itself, so the next test's Open can
                             ' start a fresh run.
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub CommentsAddChangeAndDeleteByTypeAndMarkTheEmployee()
        ProgramHost.OnUI(Sub()
                             Dim f As frmComments = CType(Open("COMMENTS"), frmComments)
                             ' Choosing a type and then clicking Select loads only the comments of
                             ' that type. Two of that type are on file for this employee when the
                             ' form opens.
                             f.cboCommentType.SelectedValue = "RT"
                             f.btnSelect.PerformClick()
                             Assert.Equal(2, f.grdComments.RowCount)
                             ' The edit dialog is opened modally by the Add click below, so the
                             ' handler is armed first. It sets a date and text and saves, after
                             ' which the Add click returns and the asserts run.
                             OnDialog(Of frmCommentsEdit)(Sub(d)
                                                              d.dtpCommentDate.Value = New Date(2025, 5, 1)
                                                              d.txtComments.Text = "Called member about estimate"
                                                              d.tsbSave.PerformClick()
                                                          End Sub)
                             f.tsbAdd.PerformClick()
                             ' Single requires exactly one record in RCA_COMMENTS, while the grid
                             ' grows from two rows to three. The new comment is therefore stored
                             ' inside the existing record for this type rather than as a record of
                             ' its own.
                             Dim rec As String = Table("RCA_COMMENTS").Single()
                             Assert.Contains("Called member about estimate", rec)
                             ' After the add, the test expects the main form's status message to
                             ' begin with an asterisk.
                             Assert.StartsWith("*", EntryPoint._mainForm.GetStatusMessage())
                             Assert.Equal(3, f.grdComments.RowCount)

                             ' The added row is found again on each call instead of being stored,
                             ' so a row rebuilt by a later save is still located. It matches on
                             ' any cell whose formatted text contains the new comment, and it
                             ' returns that row's first cell to serve as the current cell.
                             Dim added = Function() f.grdComments.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells.Cast(Of DataGridViewCell)().Any(Function(c) CStr(c.FormattedValue).Contains("Called member"))).Cells(0)
                             f.grdComments.CurrentCell = added()
                             OnDialog(Of frmCommentsEdit)(Sub(d)
                                                              d.dtpCommentDate.Value = New Date(2025, 5, 2)
                                                              d.txtComments.Text = "Called member about estimate again"
                                                              d.tsbSave.PerformClick()
                                                          End Sub)
                             ' Change opens the edit dialog for the current row, which the handler
                             ' above fills with a new date and text.
                             f.tsbChange.PerformClick()
                             Assert.Contains("Called member about estimate again", Table("RCA_COMMENTS").Single())
                             ' The first comment's date, in year-month-day digits, must be gone
                             ' from the record. This shows Change replaced that entry instead of
                             ' adding a second one.
                             Assert.DoesNotContain("20250501", Table("RCA_COMMENTS").Single())
                             f.grdComments.CurrentCell = added()
                             ' Yes is queued for the confirmation raised when Delete is clicked in
                             ' the dialog. The dialog handler is armed before Change opens it.
                             ProgramHost.AnswerDialogs(DialogResult.Yes)
                             OnDialog(Of frmCommentsEdit)(Sub(d) d.tsbDelete.PerformClick())
                             f.tsbChange.PerformClick()
                             ' Only the comment that was on file before the test remains in the
                             ' record.
                             Assert.DoesNotContain("Called member", Table("RCA_COMMENTS").Single())
                             Assert.Contains("Estimate mailed", Table("RCA_COMMENTS").Single())
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub RetMasterSavesNewActiveNameAndOP49DeletesRetirementRecords()
        ProgramHost.OnUI(Sub()
                             Dim f As frmRetMaster = CType(Open("RETMAST"), frmRetMaster)
                             ' The form opens with the active last name filled in and one previous
                             ' name in its grid.
                             Assert.Equal("GARCIA", f.qtxtActLName.Text)
                             Assert.Equal(1, f.qgPrevNames.RowCount)
                             f.qtxtActLName.Text = "RIVERA"
                             f.tsbSave.PerformClick()
                             ' Characters 13 to 22 of each D_RET_MASTER record hold the last name
                             ' and character 33 a status letter, counting from 1. After the save,
                             ' the new name is a record of its own marked A, and the old name's
                             ' record is marked I.
                             Assert.Equal("A", Mid(Table("D_RET_MASTER").Single(Function(r) Mid(r, 13, 10).Trim = "RIVERA"), 33, 1))
                             Assert.Equal("I", Mid(Table("D_RET_MASTER").Single(Function(r) Mid(r, 13, 10).Trim = "GARCIA"), 33, 1))
                             f.Close()

                             ' OP49 is opened directly rather than through Open, so it runs in the
                             ' same program session and for the same selected employee.
                             Dim op As frmOP49 = CType(ProgramHost.OpenNode("OP49"), frmOP49)
                             ' FindString gives the index of the first item whose text starts with
                             ' "ALL", or -1 when there is none.
                             op.qcbRetMastDist.SelectedIndex = op.qcbRetMastDist.FindString("ALL")
                             ' OK dismisses the message that reports the deletions, and its text
                             ' is captured in DialogTexts.
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             op.tsbSave.PerformClick()
                             ' The captured texts are joined into one string, so the deleted-count
                             ' line is found whichever message carried it. Both tables end up
                             ' empty.
                             Assert.Contains("D_MASTER_PERS: 2 record(s) deleted", String.Join("|", ProgramHost.DialogTexts))
                             Assert.Empty(Table("D_MASTER_PERS"))
                             Assert.Empty(Table("D_RET_MASTER"))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub QuickPeekShowsRetirementNamesOfTheSelectedEmployee()
        ProgramHost.OnUI(Sub()
                             Dim f As frmQuickPeeksGridView = CType(Open("QUICKPK"), frmQuickPeeksGridView)
                             Dim g As DataGridView = f.grdQuickPeek
                             Assert.Equal(2, g.RowCount)
                             ' The peek grid must not expose a column headed SSN.
                             Assert.DoesNotContain(g.Columns.Cast(Of DataGridViewColumn)(), Function(c) c.HeaderText = "SSN")
                             ' The names in the second cell are sorted before comparing, so the
                             ' grid's row order does not matter.
                             Assert.Equal({"GARCIA", "LOPEZ"}, g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(1).Value)).OrderBy(Function(s) s).ToArray())
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PYHDATERangeKeepsTheRangeAndRefusesAStartAfterTheEnd()
        ProgramHost.OnUI(Sub()
                             Dim f As frmPYHDATERange = CType(Open("PYHDATE"), frmPYHDATERange)
                             f.dtpFrom.Value = New Date(2025, 8, 1)
                             ' The end date is set before the start date, so OK must show the
                             ' validation message and keep the form open.
                             f.dtpTo.Value = New Date(2025, 7, 1)
                             ' OK answers the single validation message, and Single fails if any
                             ' other message appeared as well.
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             f.btnOK.PerformClick()
                             Assert.Equal("Please enter a valid date range", ProgramHost.DialogTexts.Single())
                             Assert.True(f.Visible)
                             ' Once the end is moved after the start, OK accepts the range and
                             ' stores both dates in the modGlobal settings.
                             f.dtpTo.Value = New Date(2025, 12, 31)
                             f.btnOK.PerformClick()
                             Assert.Equal(New Date(2025, 8, 1), CDate(modGlobal.SettingsPYHDATEStartDate))
                             Assert.Equal(New Date(2025, 12, 31), CDate(modGlobal.SettingsPYHDATEEndDate))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub RateHistoryResolvesDistrictRatesAndVerifies()
        ProgramHost.OnUI(Sub()
                             Dim f As frmRateHistory = CType(Open("RATEHIST"), frmRateHistory)
                             ' Four rows are listed when the form opens, before any district is
                             ' chosen.
                             Assert.Equal(4, f.grdSTRS.RowCount)
                             f.cboSTRSDistrict.SelectedValue = "01"
                             ' DoEvents lets the grid refill after the district change, before its
                             ' rows are read.
                             Application.DoEvents()
                             ' Each row becomes "district/rate code" text. After choosing district
                             ' 01, the 001 row for code 2501 is listed and the 000 row with the
                             ' same code is not.
                             Dim codes As String() = f.grdSTRS.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells("District").Value) & "/" & Convert.ToString(r.Cells("RateIDCode").Value)).ToArray()
                             Assert.Contains("001/2501", codes)
                             Assert.DoesNotContain("000/2501", codes)
                             ' The value stays -1 if the verify dialog never opens, so the later
                             ' assert fails in that case too.
                             Dim issues As Integer = -1
                             OnDialog(Of frmRateVerify)(Sub(v)
                                                            ' The row count is read before Close, while the
                                                            ' dialog's grid is still loaded.
                                                            issues = v.grdMain.RowCount
                                                            v.Close()
                                                        End Sub)
                             f.tsbVerify.PerformClick()
                             Assert.True(issues > 0)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub
    <Fact>
    Public Sub RCA002RefusesALineWithoutLastName()
        ProgramHost.OnUI(Sub()
                             Dim f As frmRCA002 = CType(Open("RCA002"), frmRCA002)
                             ' qtbEffMM, qtbEffYY and the first name are filled in, but the last
                             ' name is left empty.
                             f.RCA002.qtbEffMM.Text = "03"
                             f.RCA002.qtbEffYY.Text = "26"
                             f.RCA002.qtbFirstName.Text = "ANA"
                             f.tsbAddRow.PerformClick()
                             Assert.Equal("Last name is required", Status(f))
                             ' The refused line is not added, so the grid keeps its two rows.
                             Assert.Equal(2, f.RCA002.qgDetails.RowCount)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub CommentsOfATypeWithNoneOnFileStartANewRecord()
        ProgramHost.OnUI(Sub()
                             Dim f As frmComments = CType(Open("COMMENTS"), frmComments)
                             f.cboCommentType.SelectedValue = "GN"
                             f.btnSelect.PerformClick()
                             ' No comments of this type are on file, so the grid is empty and
                             ' Change is disabled because there is no row to change.
                             Assert.Equal(0, f.grdComments.RowCount)
                             Assert.False(f.tsbChange.Enabled)
                             OnDialog(Of frmCommentsEdit)(Sub(d)
                                                              d.dtpCommentDate.Value = New Date(2025, 6, 2)
                                                              d.txtComments.Text = "General note"
                                                              d.tsbSave.PerformClick()
                                                          End Sub)
                             f.tsbAdd.PerformClick()
                             ' A type with nothing on file gets a new record, so the table grows
                             ' from one record to two. Characters 15 and 16 of each record hold
                             ' the comment type.
                             Assert.Equal(2, Table("RCA_COMMENTS").Count)
                             Assert.Contains(Table("RCA_COMMENTS"), Function(r) Mid(r, 15, 2) = "GN" AndAlso r.Contains("General note"))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub RetMasterRefusesAnUnchangedNameAndIsViewOnlyWithoutWriteSecurity()
        ProgramHost.OnUI(Sub()
                             Dim f As frmRetMaster = CType(Open("RETMAST"), frmRetMaster)
                             ' Saving with nothing edited is refused with a status message, and
                             ' the table keeps both of its records.
                             f.tsbSave.PerformClick()
                             Assert.Equal("No changes to save", Status(f))
                             Assert.Equal(2, Table("D_RET_MASTER").Count)
                             ProgramHost.CloseProgram()

                             ' The second run uses the HRVIEW user. For that user the form opens
                             ' with Save disabled and the name not editable, and the main form's
                             ' RETMINFO link node carries the flag R.
                             ProgramHost.StartProgram(user:="HRVIEW")
                             ProgramHost.SelectEmployee("123456789")
                             f = CType(ProgramHost.OpenNode("RETMAST"), frmRetMaster)
                             Assert.False(f.tsbSave.Enabled)
                             Assert.False(f.qtxtActLName.Editable)
                             Assert.Equal("R", EntryPoint._mainForm.LinkNodes.First(Function(n) n.MasterFileID = "RETMINFO").SecurityFlag)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub
    <Fact>
    Public Sub RCACommentsRemovesALineAndSavesTheRest()
        ProgramHost.OnUI(Sub()
                             Dim f As frmRCAComments = CType(Open("RCACOMM"), frmRCAComments)
                             ' The grid's new-row placeholder is left out of the count.
                             Dim rows = f.qgComments.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
                             Assert.Equal(2, rows.Count)
                             ' The line starting with "Estimate" is made current so that Delete
                             ' Row removes that line.
                             f.qgComments.CurrentCell = rows.First(Function(r) CStr(r.Cells("colComment").Value).StartsWith("Estimate")).Cells("colComment")
                             f.tsbDeleteRow.PerformClick()
                             f.tsbSave.PerformClick()
                             Dim rec As String = Table("RCA_COMMENTS").Single()
                             ' After the save, one record remains. Its characters 13 to 16 read
                             ' 01RT, and it keeps only the other comment.
                             Assert.Equal("01RT", Mid(rec, 13, 4))
                             Assert.Contains("Retirement estimate requested", rec)
                             Assert.DoesNotContain("Estimate mailed", rec)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub RCACommentsSaveWhoseSendFailsSaysWhy()
        ProgramHost.OnUI(Sub()
                             Dim f As frmRCAComments = CType(Open("RCACOMM"), frmRCAComments)
                             ' The handler throws an IOException on each command the socket proxy
                             ' is about to send, so the save fails the same way it would when the
                             ' connection drops.
                             Dim drop As TELTANORSystem.TELTANORNetBase.TELTANORSocketProxy.CommandSendingEventHandler = Sub(s, t, c) Throw New IOException("The connection to the server was lost.")
                             AddHandler EntryPoint._MySocketProxy.CommandSending, drop
                             f.tsbSave.PerformClick()
                             ' The handler is removed right after the click, so commands sent
                             ' later in the same run go through normally.
                             RemoveHandler EntryPoint._MySocketProxy.CommandSending, drop
                             ' The status text joins "Save failed." and the exception's message,
                             ' with two spaces between them.
                             Assert.Equal("Save failed.  The connection to the server was lost.", Status(f))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub RCACommentsGridOutputFromMenuAndToolbar()
        ProgramHost.OnUI(Sub()
                             Dim f As frmRCAComments = CType(Open("RCACOMM"), frmRCAComments)
                             ' Both kinds of grid output are looked for in the folder named by the
                             ' PrintOutputFolder setting.
                             Dim folder As String = Path.GetFullPath(ConfigurationManager.AppSettings("PrintOutputFolder"))
                             ' The menu item and the toolbar button must each write the same grid
                             ' output.
                             For Each item As ToolStripItem In {f.tsmGridOutput, f.tsbGridOutput}
                                 ' The one-second margin allows for coarse file times. Single
                                 ' requires exactly one qgComments text file written since that
                                 ' moment, so each file is deleted before the next click.
                                 Dim before As Date = Now.AddSeconds(-1)
                                 item.PerformClick()
                                 Dim written As String = Directory.GetFiles(folder, "qgComments_*.txt").Single(Function(p) File.GetLastWriteTime(p) >= before)
                                 Assert.Contains("Retirement estimate requested", File.ReadAllText(written))
                                 File.Delete(written)
                             Next
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub
End Class
