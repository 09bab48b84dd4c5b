Imports System.Reflection
Imports SolteZa

''' <summary>
''' Drives dlgEmployeeListEditor through its controls and its private event handlers, answering each
''' modal dialog with a timer armed beforehand. After each step the tests check the tree text, the
''' grid names and the fake server's command log and tables.
''' </summary>
Public Class EmployeeListEditorTests

    ''' <summary>Starts the program (in this user folder when given) and opens the editor from the Employees menu.</summary>
    Private Shared Function OpenEditor(Optional ByVal userFolder As String = Nothing) As dlgEmployeeListEditor
        ProgramHost.StartProgram(userFolder)
        EntryPoint._mainForm.mnuEmployeeLists.PerformClick()
        ' DoEvents lets the editor show before the lookup. Single fails the test if no editor, or
        ' more than one, is open.
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of dlgEmployeeListEditor)().Single()
    End Function

    Private Shared Function Node(ByVal f As dlgEmployeeListEditor, ByVal text As String) As TreeNode
        ' Searches collections and then their direct child lists, two levels only, and returns
        ' Nothing when nothing matches. A name matches its exact text or its text followed by a
        ' suffix in either "( " or " (" spacing, so "STAFF 2025" finds both "STAFF 2025(
        ' Readonly)" and "STAFF 2025 (Readonly)".
        Return f.treeEmp.Nodes.Cast(Of TreeNode)().SelectMany(Function(c) {c}.Concat(c.Nodes.Cast(Of TreeNode)())).FirstOrDefault(Function(n) n.Text = text OrElse n.Text.StartsWith(text & " (") OrElse n.Text.StartsWith(text & "( "))
    End Function

    ''' <summary>"collection: list, list" for each collection of the tree.</summary>
    Private Shared Function Tree(ByVal f As dlgEmployeeListEditor) As String()
        ' For example, "Unassigned: STAFF 2025( Readonly), RETIREMENT REVIEW". A collection with
        ' no lists gives "name: ".
        Return f.treeEmp.Nodes.Cast(Of TreeNode)().Select(Function(c) c.Text & ": " & String.Join(", ", c.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))).ToArray()
    End Function

    ''' <summary>The names in the editor's grid.</summary>
    Private Shared Function Names(ByVal f As dlgEmployeeListEditor) As String()
        ' Column 2 holds the employee name; column 0 is the check box and column 5 the masked ID.
        Return f.grdResults.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)).ToArray()
    End Function

    ''' <summary>Calls a control event handler of the editor as the control would.</summary>
    Private Shared Sub Raise(ByVal f As Form, ByVal handler As String, ByVal sender As Object, Optional ByVal e As EventArgs = Nothing)
        ' Finds the handler by name among non-public instance methods. A misspelt name makes
        ' GetMethod return Nothing and the Invoke call fail.
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {sender, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Double-clicks a list of the tree.</summary>
    Private Shared Sub OpenList(ByVal f As dlgEmployeeListEditor, ByVal text As String)
        f.treeEmp.SelectedNode = Node(f, text)
        ' Builds the arguments of a left-button double click on the selected node, with zero
        ' coordinates.
        Raise(f, "treeEmp_NodeMouseDoubleClick", f.treeEmp, New TreeNodeMouseClickEventArgs(f.treeEmp.SelectedNode, MouseButtons.Left, 2, 0, 0))
    End Sub

    ''' <summary>Clicks the item of this text of a drop-down after its Opening handler filled it.</summary>
    Private Shared Sub Choose(ByVal f As Form, ByVal opening As String, ByVal owner As ToolStripItem, ByVal menu As ToolStripMenuItem, ByVal text As String)
        ' The Opening handler fills the drop-down, so it must run before the items are searched.
        Raise(f, opening, owner)
        ' Items are matched by prefix, so "STAFF 2025" finds the item whatever suffix its text
        ' carries. First fails if none matches.
        menu.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text.StartsWith(text)).PerformClick()
    End Sub

    ''' <summary>Runs act on the first visible form that matches once it is shown (the program then opens it modally).</summary>
    Private Shared Sub WhenShown(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        ' The program shows these dialogs modally, which blocks the test's next line. A Windows
        ' Forms timer still ticks inside the modal message loop, so it can answer the dialog. It
        ' must be armed before the click that opens the dialog. It ticks every 100 ms until a
        ' visible match appears, then stops, so each call answers one dialog only.
        Dim tm As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim d As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso match(x))
                                If d Is Nothing Then Return
                                tm.Stop()
                                act(d)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Enters these names in the next name dialog and chooses OK.</summary>
    Private Shared Sub AnswerName(ByVal list As String, Optional ByVal collection As String = Nothing)
        ' A Nothing argument leaves that text box as the dialog filled it. AnswerName("PAYROLL
        ' 2026") therefore renames only the list.
        WhenShown(Function(x) TypeOf x Is dlgEmpListNameInput, Sub(x)
                                                                   Dim d As dlgEmpListNameInput = CType(x, dlgEmpListNameInput)
                                                                   If collection IsNot Nothing Then d.txtCollectionName.Text = collection
                                                                   If list IsNot Nothing Then d.txtEmployeeListName.Text = list
                                                                   d.OK_Button.PerformClick()
                                                               End Sub)
    End Sub

    ''' <summary>Closes the next dialog of type T with OK, keeping its list's lines.</summary>
    Private Shared Sub CloseWithOK(Of T As Form)(ByVal lines As List(Of String))
        WhenShown(Function(x) TypeOf x Is T, Sub(x)
                                                 ' The list boxes are read before OK, because the
                                                 ' click closes the dialog.
                                                 lines.AddRange(x.Controls.OfType(Of ListBox)().SelectMany(Function(l) l.Items.Cast(Of Object)().Select(Function(i) i.ToString())))
                                                 ' The OK button is found by its text. First fails if
                                                 ' the dialog has none.
                                                 x.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                             End Sub)
    End Sub

    <Fact>
    Public Sub EditorShowsTheServersListsLegacyReadOnly()
        ProgramHost.OnUI(Sub()
                             Dim f As dlgEmployeeListEditor = OpenEditor()
                             ' At this point the legacy list's suffix reads "( Readonly)"; after
                             ' the organize steps of a later test it reads " (Readonly)", which is
                             ' why Node accepts both spellings.
                             Assert.Equal({"Unassigned: STAFF 2025( Readonly), RETIREMENT REVIEW"}, Tree(f))
                             ' In edit mode the legacy list is not deleted.
                             f.tsbEditLists.PerformClick()
                             Node(f, "STAFF 2025( Readonly)").Checked = True
                             ' Yes is queued for the delete confirmation, so the list staying in
                             ' the tree comes from its read-only state and not from a refusal.
                             ProgramHost.AnswerDialogs(DialogResult.Yes)
                             f.tsbDeleteListOrNode.PerformClick()
                             Assert.Equal({"Unassigned: STAFF 2025( Readonly), RETIREMENT REVIEW"}, Tree(f))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub OpeningAListShowsItsEmployeesWithIDsMasked()
        ProgramHost.OnUI(Sub()
                             Dim f As dlgEmployeeListEditor = OpenEditor()
                             ' The exact tree text is given here; the employees are ordered by
                             ' name in the grid.
                             OpenList(f, "STAFF 2025( Readonly)")
                             Assert.Equal({"GARCIA, MARIA L", "NGUYEN, DAVID"}, Names(f))
                             ' GETEMX byte 12 "P": the last four digits only.
                             Assert.Equal("***-**-6789", f.grdResults.Rows(0).Cells(5).Value)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub ListsAndCollectionsAreCreatedRenamedCopiedMovedAndDeleted()
        ProgramHost.OnUI(Sub()
                             Dim f As dlgEmployeeListEditor = OpenEditor()
                             ' Armed before the click so the name dialog gets both a new
                             ' collection, AUDIT, and the list name.
                             AnswerName("PAYROLL CHECK", "AUDIT")
                             Raise(f, "tsbNewEmployeeList_DropDownOpening", f.tsbNewEmployeeList)
                             ' tsmiAddListInNew creates the list together with a new collection,
                             ' taking both names from the dialog.
                             f.tsmiAddListInNew.PerformClick()
                             f.tsbEditLists.PerformClick()
                             f.treeEmp.SelectedNode = Node(f, "PAYROLL CHECK")
                             AnswerName("PAYROLL 2026")
                             ' The rename works on the selected node, not the checked ones. Its
                             ' name dialog is answered by the AnswerName call just above.
                             Raise(f, "csmiRenameListOrCollection_Click", f.csmiRenameListOrCollection)
                             Node(f, "PAYROLL 2026").Checked = True
                             ' Copying into Unassigned, where the name is free, still yields
                             ' "PAYROLL 2026_2", while the original stays in AUDIT.
                             Choose(f, "tsbOrganizeLists_DropDownOpening", f.tsbOrganizeLists, f.tsmiCopySelectedLists, "Unassigned")
                             Node(f, "RETIREMENT REVIEW").Checked = True
                             ' The move takes RETIREMENT REVIEW out of Unassigned. The copied list
                             ' is still checked, but it stays in Unassigned.
                             Choose(f, "tsbOrganizeLists_DropDownOpening", f.tsbOrganizeLists, f.tsmiMoveSelectedLists, "AUDIT")
                             ' The tree now shows " (Readonly)" on the legacy list and " (Active)"
                             ' on the renamed one, the spacing Node's second form matches.
                             Assert.Equal({"Unassigned: STAFF 2025 (Readonly), PAYROLL 2026_2", "AUDIT: PAYROLL 2026 (Active), RETIREMENT REVIEW"}, Tree(f))
                             ' Deleting a checked collection removes the lists inside it. The copy
                             ' in Unassigned survives.
                             Node(f, "AUDIT").Checked = True
                             ProgramHost.AnswerDialogs(DialogResult.Yes)
                             f.tsbDeleteListOrNode.PerformClick()
                             Assert.Equal({"Unassigned: STAFF 2025 (Readonly), PAYROLL 2026_2"}, Tree(f))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub ADeletedListLeavesTheTree()
        ProgramHost.OnUI(Sub()
                             Dim f As dlgEmployeeListEditor = OpenEditor()
                             f.tsbEditLists.PerformClick()
                             ' Unlike the legacy list in the first test, a checked ordinary list
                             ' is removed after the Yes confirmation.
                             Node(f, "RETIREMENT REVIEW").Checked = True
                             ProgramHost.AnswerDialogs(DialogResult.Yes)
                             f.tsbDeleteListOrNode.PerformClick()
                             Assert.Equal({"Unassigned: STAFF 2025( Readonly)"}, Tree(f))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyListNameIsRefused()
        ProgramHost.OnUI(Sub()
                             Dim f As dlgEmployeeListEditor = OpenEditor()
                             Dim stillOpen As Boolean
                             WhenShown(Function(x) TypeOf x Is dlgEmpListNameInput, Sub(x)
                                                                                       Dim d As dlgEmpListNameInput = CType(x, dlgEmpListNameInput)
                                                                                       d.txtEmployeeListName.Text = " "
                                                                                       ' OK is queued for the "Enter a name." message box,
                                                                                       ' which appears over the name dialog while the OK
                                                                                       ' click is still running.
                                                                                       ProgramHost.AnswerDialogs(DialogResult.OK)
                                                                                       d.OK_Button.PerformClick()
                                                                                       ' Read right after OK: still being visible means the
                                                                                       ' blank name was refused without closing the dialog.
                                                                                       ' Cancel then closes it, so nothing is created.
                                                                                       stillOpen = d.Visible
                                                                                       d.Cancel_Button.PerformClick()
                                                                                   End Sub)
                             Raise(f, "tsbNewEmployeeList_DropDownOpening", f.tsbNewEmployeeList)
                             ' Picks tsmiAddListIn by Name and its first item, the first
                             ' collection offered. This differs from the other tests, which use
                             ' the field directly.
                             f.tsbNewEmployeeList.DropDownItems.Cast(Of ToolStripMenuItem)().First(Function(i) i.Name = "tsmiAddListIn").DropDownItems(0).PerformClick()
                             Assert.True(stillOpen)
                             Assert.Equal({"Enter a name."}, ProgramHost.DialogTexts)
                             Assert.Equal({"Unassigned: STAFF 2025( Readonly), RETIREMENT REVIEW"}, Tree(f))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub EmployeesAreAddedFromTheMainGridASearchAndAnotherList()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ' The main grid needs NGUYEN rows before the editor opens, because
                             ' both import items read that grid.
                             EntryPoint._mainForm.txtSearch.Text = "NGUYEN"
                             EntryPoint._mainForm.btnSearch.PerformClick()
                             EntryPoint._mainForm.mnuEmployeeLists.PerformClick()
                             Dim f As dlgEmployeeListEditor = Application.OpenForms.OfType(Of dlgEmployeeListEditor)().Single()
                             AnswerName("NEW HIRES")
                             Raise(f, "tsbNewEmployeeList_DropDownOpening", f.tsbNewEmployeeList)
                             f.tsmiAddListIn.DropDownItems(0).PerformClick()
                             ' The selected ones of the main grid (all checked in the selector), then all: no duplicate.
                             WhenShown(Function(x) TypeOf x Is dlgCopyEmployeesFromListToGrid, Sub(x) CType(x, dlgCopyEmployeesFromListToGrid).OK_Button.PerformClick())
                             Raise(f, "tsmiImportSelectedFromSearchGrid_Click", f.tsmiImportSelectedFromSearchGrid)
                             Raise(f, "tsmiImportAllFromSearchGrid_Click", f.tsmiImportAllFromSearchGrid)
                             Assert.Equal({"NGUYEN, DAVID"}, Names(f))
                             ' The search asks for the ID (InputBox).
                             WhenShown(Function(x) x.GetType() Is GetType(Form), Sub(x)
                                                                                     x.Controls.OfType(Of TextBox)().Single().Text = "555443333"
                                                                                     x.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                                                                 End Sub)
                             f.tsbSearchEmployees.PerformClick()
                             ' The looked-up employee joins the list next to the one imported from
                             ' the main grid.
                             Assert.Equal({"GARCIA, ROBERTO A", "NGUYEN, DAVID"}, Names(f))
                             ' Importing STAFF 2025 adds GARCIA, MARIA L. NGUYEN, DAVID, already
                             ' present, appears only once.
                             Choose(f, "tsbImportEmployees_DropDownOpening", f.tsbImportEmployees, f.tsmiImportFromList, "STAFF 2025")
                             Assert.Equal({"GARCIA, MARIA L", "GARCIA, ROBERTO A", "NGUYEN, DAVID"}, Names(f))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub EmployeeIDsFromAFileOrTheClipboardAreAddedAndTheRefusedOnesReported()
        ProgramHost.OnUI(Sub()
                             Dim file As String = Path.GetTempFileName()
                             ' A header line, then one ID with dashes, one already in RETIREMENT
                             ' REVIEW, one the server calls invalid, and one from district 03 that
                             ' the report marks inaccessible.
                             IO.File.WriteAllLines(file, {"Dist,ID", "01,987-65-4321", "01,123456789", "01,999999999", "03,222334444"})
                             Dim f As dlgEmployeeListEditor = OpenEditor()
                             OpenList(f, "RETIREMENT REVIEW")
                             ' The open-file dialog (Mono's) takes the file's name and Open.
                             WhenShown(Function(x) x.GetType().Name = "DialogForm", Sub(x)
                                                                                        ' The Mono dialog form keeps its FileDialog in a
                                                                                        ' private owner field. The private fileNameComboBox
                                                                                        ' and openSaveButton of FileDialog are then set and
                                                                                        ' clicked.
                                                                                        Dim dlg As Object = x.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(x)
                                                                                        Dim field As Func(Of String, Object) = Function(n) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg)
                                                                                        CType(field("fileNameComboBox"), ComboBox).Text = file
                                                                                        CType(field("openSaveButton"), Button).PerformClick()
                                                                                    End Sub)
                             Dim report As New List(Of String)
                             ' Armed before the import so the report dialog shown at its end is
                             ' read and closed.
                             CloseWithOK(Of dlgImportErrors)(report)
                             f.tsmImportEmployees.PerformClick()
                             ' Only the dashed ID 987-65-4321 was added, as NGUYEN, DAVID; the
                             ' other three lines are refused.
                             Assert.Equal({"GARCIA, MARIA L", "NGUYEN, DAVID"}, Names(f))
                             ' The report lists invalid, then inaccessible, then duplicate lines,
                             ' each with the district code. Duplicates are shown by name, not by
                             ' ID.
                             Assert.Equal({"Invalid: 01 999999999", "Inaccessible: 03 222334444", "Duplicate: 01 GARCIA, MARIA L"}, report)
                             ' The same IDs from the clipboard.
                             Clipboard.SetText("Dist,ID" & vbCrLf & "01,123456789")
                             ' No file dialog is armed this time. Yes answers the question the
                             ' import asks when text is on the clipboard, and the import then
                             ' reads those lines.
                             ProgramHost.AnswerDialogs(DialogResult.Yes)
                             report.Clear()
                             CloseWithOK(Of dlgImportErrors)(report)
                             f.tsmImportEmployees.PerformClick()
                             ' Cleared so the IDs do not leak into later tests.
                             Clipboard.Clear()
                             ' The header is skipped again, and the single ID is reported as a
                             ' duplicate.
                             Assert.Equal({"Duplicate: 01 GARCIA, MARIA L"}, report)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub EmployeesAreMovedCopiedAndRemoved()
        ProgramHost.OnUI(Sub()
                             Dim f As dlgEmployeeListEditor = OpenEditor()
                             AnswerName("NEW HIRES")
                             Raise(f, "tsbNewEmployeeList_DropDownOpening", f.tsbNewEmployeeList)
                             f.tsmiAddListIn.DropDownItems(0).PerformClick()
                             OpenList(f, "RETIREMENT REVIEW")
                             Choose(f, "tsbImportEmployees_DropDownOpening", f.tsbImportEmployees, f.tsmiImportFromList, "STAFF 2025")
                             Assert.Equal({"GARCIA, MARIA L", "NGUYEN, DAVID"}, Names(f))
                             ' Unchecking row 0 (GARCIA, MARIA L) leaves only NGUYEN, DAVID
                             ' selected, so the move takes him alone.
                             f.grdResults.Rows(0).Cells(0).Value = False
                             Choose(f, "tsbExportEmployees_DropDownOpening", f.tsbExportEmployees, f.tsmiMoveEmployeesTo, "NEW HIRES")
                             Assert.Equal({"GARCIA, MARIA L"}, Names(f))
                             ' The remaining row is still checked, so the copy sends it and
                             ' tsmRemoveSelected then removes it from this list only.
                             Choose(f, "tsbExportEmployees_DropDownOpening", f.tsbExportEmployees, f.tsmiCopyEmployeesTo, "NEW HIRES")
                             Raise(f, "tsmRemoveSelected_Click", f.tsmRemoveSelected)
                             Assert.Empty(Names(f))
                             OpenList(f, "NEW HIRES")
                             ' NEW HIRES holds the moved and the copied employee.
                             Assert.Equal({"GARCIA, MARIA L", "NGUYEN, DAVID"}, Names(f))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AListsEmployeesAreAddedToTheMainGrid()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             EntryPoint._mainForm.txtSearch.Text = "GARCIA"
                             EntryPoint._mainForm.btnSearch.PerformClick()
                             EntryPoint._mainForm.mnuEmployeeLists.PerformClick()
                             Dim f As dlgEmployeeListEditor = Application.OpenForms.OfType(Of dlgEmployeeListEditor)().Single()
                             OpenList(f, "STAFF 2025")
                             ' The main grid already holds GARCIA, MARIA L from the search. With
                             ' chkAddToGrid checked, the export adds the list's rows to the grid
                             ' and she appears once.
                             f.chkAddToGrid.Checked = True
                             Raise(f, "tsmiExportToSearchGrid_Click", f.tsmiExportToSearchGrid)
                             Assert.Equal({"GARCIA, MARIA L", "NGUYEN, DAVID"}, EntryPoint._mainForm.grdResults.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("Name").Value)).ToArray())
                             ' Row 1 is NGUYEN, DAVID, whose ID is masked in the main grid as
                             ' well.
                             Assert.Equal("***-**-4321", EntryPoint._mainForm.grdResults.Rows(1).Cells("ID").Value)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub SaveAndCloseSendsTheListsAndKeepsTheCollections()
        ProgramHost.OnUI(Sub()
                             Dim f As dlgEmployeeListEditor = OpenEditor()
                             AnswerName("NEW HIRES", "AUDIT")
                             Raise(f, "tsbNewEmployeeList_DropDownOpening", f.tsbNewEmployeeList)
                             f.tsmiAddListInNew.PerformClick()
                             Choose(f, "tsbImportEmployees_DropDownOpening", f.tsbImportEmployees, f.tsmiImportFromList, "STAFF 2025")
                             f.tsbEditLists.PerformClick()
                             ' The node is selected, not checked, and that is enough for this
                             ' delete.
                             f.treeEmp.SelectedNode = Node(f, "RETIREMENT REVIEW")
                             ProgramHost.AnswerDialogs(DialogResult.Yes)
                             f.tsbDeleteListOrNode.PerformClick()
                             ' Nothing reaches the server until Save and Close, which also
                             ' disposes the editor.
                             f.tsbSaveClose.PerformClick()
                             Assert.True(f.IsDisposed)
                             Dim server = EntryPoint._HRServer
                             ' Commands are cut to 36 characters and trimmed. One carries A and
                             ' the name NEW HIRES; the other carries D and list ID *00001, the
                             ' deleted RETIREMENT REVIEW.
                             Assert.Equal({"HRE.HRELSX.03.07|001A      NEW HIRES", "HRE.HRELSX.03.07|001D*00001"}, server.CommandLog.Where(Function(c) c.Contains("03.07")).Select(Function(c) c.Substring(0, Math.Min(c.Length, 36)).TrimEnd).ToArray())
                             ' Member rows are keyed by the new list's ID *00002, each followed by
                             ' the member's twelve-character key, one row per imported employee.
                             Assert.Equal({"001*00002  001123456789", "001*00002  001987654321"}, server.Table("EMPLISTMEMBERS").Where(Function(r) r.StartsWith("001*")).ToArray())
                             ' Collections are not in the server commands. The AUDIT row is read
                             ' back from the editor's own saved mapping.
                             Assert.Contains("AUDIT", dlgEmployeeListEditor.CollectionListMappingObject.Deserialize().CollectionsDataTable.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("name"))))
                             EntryPoint._mainForm.mnuEmployeeLists.PerformClick()
                             f = Application.OpenForms.OfType(Of dlgEmployeeListEditor)().Single()
                             ' On reopening, the legacy list's suffix is back to "( Readonly)" and
                             ' NEW HIRES sits under AUDIT.
                             Assert.Equal({"Unassigned: STAFF 2025( Readonly)", "AUDIT: NEW HIRES"}, Tree(f))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub TheFormIsPrintedAndTheGridOutput()
        ProgramHost.OnUI(Sub()
                             Dim f As dlgEmployeeListEditor = OpenEditor()
                             OpenList(f, "STAFF 2025")
                             ' Two seconds back so the image written moments later still counts
                             ' despite file-time rounding.
                             Dim before As Date = Now.AddSeconds(-2)
                             f.tsbGridOutput.PerformClick()
                             f.tsbPrintForm.PerformClick()
                             ' Grid output goes to the user folder's temp subfolder as
                             ' grdResults_*.txt. Single requires exactly one such file.
                             Dim grid As String = Directory.GetFiles(Path.Combine(TELTANORSystem.TELTANORNetBase.TELTANORGlobal.TELTANORPathDataQCCUser, "temp"), "grdResults_*.txt").Single()
                             Assert.Contains("NGUYEN, DAVID", File.ReadAllText(grid))
                             ' The text file holds the masked ID, so the full nine digits must not
                             ' appear.
                             Assert.DoesNotContain("987654321", File.ReadAllText(grid))
                             ' The form image goes to the folder named by the PrintOutputFolder
                             ' app setting.
                             Dim folder As String = Path.GetFullPath(Configuration.ConfigurationManager.AppSettings("PrintOutputFolder"))
                             Assert.Contains(Directory.GetFiles(folder, "dlgEmployeeListEditor_*.png"), Function(p) File.GetLastWriteTime(p) >= before)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AListOfMoreThan500EmployeesGoesInMessagesOf500()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ' 501 twelve-character keys, "001" followed by 100000001 through
                             ' 100000501.
                             Dim ids As String() = Enumerable.Range(1, 501).Select(Function(n) "001" & (100000000 + n).ToString()).ToArray()
                             Dim result = dlgEmployeeListEditor.AddUpdateDeleteEmployeeList(EntryPoint._MySocketProxy, New dlgEmployeeListEditor.EmployeeListUpdateRequestParms(dlgEmployeeListEditor.EmployeeListUpdateMode.A, "", "BIG LIST", ids))
                             Assert.True(result.Successful)
                             Assert.Equal("*00002", result.newListID)
                             ' 501 members take two 03.07 commands, one with 500 and one with the
                             ' remaining 1.
                             Assert.Equal(2, EntryPoint._HRServer.CommandLog.Where(Function(c) c.Contains("03.07")).Count())
                             ' All 501 rows are stored under the ID the first command returned, so
                             ' the second command adds to the same list.
                             Assert.Equal(501, EntryPoint._HRServer.Table("EMPLISTMEMBERS").Where(Function(r) r.StartsWith("001*00002")).Count())
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AListUpdateArrivingWhileAnotherWaitsIsRefusedNotHung()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim update = Function(name As String) dlgEmployeeListEditor.AddUpdateDeleteEmployeeList(EntryPoint._MySocketProxy, New dlgEmployeeListEditor.EmployeeListUpdateRequestParms(dlgEmployeeListEditor.EmployeeListUpdateMode.A, "", name, {"001123456789"}))
                             Dim second As dlgEmployeeListEditor.EmployeeListUpdateResult = Nothing
                             ' The second update runs from the message pump while the first waits for its reply.
                             EntryPoint._mainForm.BeginInvoke(New Action(Sub() second = update("SECOND")))
                             ' Were it to wait for the first, this releases it so the test ends.
                             Dim hung As Boolean = False
                             ' After five seconds the watchdog marks hung and clears the editor's
                             ' private shared field whose name ends in "$BusyProcessing". That
                             ' frees a second update left waiting, so the test can end.
                             Dim watchdog As New Windows.Forms.Timer With {.Interval = 5000}
                             AddHandler watchdog.Tick, Sub()
                                                           watchdog.Stop()
                                                           hung = True
                                                           GetType(dlgEmployeeListEditor).GetFields(BindingFlags.NonPublic Or BindingFlags.Static).First(Function(fi) fi.Name.EndsWith("$BusyProcessing")).SetValue(Nothing, False)
                                                       End Sub
                             watchdog.Start()
                             ' While this first update waits for its reply, the message pump runs
                             ' the queued second update, which must come back refused.
                             Dim first = update("FIRST")
                             watchdog.Stop()
                             Assert.False(hung)
                             Assert.False(second.Successful)
                             Assert.True(first.Successful)
                             ' Only one 03.07 command reached the server, the first update's.
                             Assert.Equal(1, EntryPoint._HRServer.CommandLog.Where(Function(c) c.Contains("03.07")).Count())
                             ' The refusal leaves later updates free.
                             Assert.True(update("THIRD").Successful)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub
End Class
