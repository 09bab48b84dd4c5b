Imports SolteZa
Imports TELTANORSystem.GUI.Controls

Public Class ServiceCreditMasterFileTests

    Private Shared Function Rows(ByVal table As String) As List(Of String)
        ' Same server-table reader as in the retirement tests. Records are single strings read by
        ' 0-based position here.
        Return EntryPoint._HRServer.Table(table)
    End Function

    ''' <summary>The texts of the status strips' panels (message, mode ...).</summary>
    Friend Shared Function StatusTexts(ByVal frm As Form) As List(Of String)
        ' Every panel's text is returned, so a test can look for a mode word such as Inspect
        ' without knowing which panel shows it.
        Return frm.Controls.OfType(Of StatusStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).Select(Function(i) i.Text).ToList()
    End Function

    ''' <summary>Closes a form whose changes were refused, answering its save prompt No.</summary>
    Friend Shared Sub CloseUnsaved(ByVal frm As Form)
        ' No is queued before Close, so the save prompt raised by closing a form with unsaved
        ' edits is answered without saving.
        ProgramHost.AnswerDialogs(DialogResult.No)
        frm.Close()
    End Sub

    <Fact>
    Public Sub SCCategoryListsAddsChangesAndDeletes()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim frm As frmMFSCCat = CType(ProgramHost.OpenNode("MFSCCAT"), frmMFSCCat)
                             Dim g As TELTANORGridNET = frm.grdMain
                             ' Three categories are listed at start, and the first is described as
                             ' ELIGIBLE SERVICE.
                             Assert.Equal(3, g.RowCount)
                             Assert.Equal("ELIGIBLE SERVICE", g.Rows(0).Cells("Description").Value.ToString.Trim)
                             ' Add Line appends a fourth row, which has index 3. TypeInCell then
                             ' edits cells by row index and column name.
                             frm.tsbAddLine.PerformClick()
                             ProgramHost.TypeInCell(g, 3, "Category", "MILI")
                             ProgramHost.TypeInCell(g, 3, "Description", "MILITARY SERVICE")
                             ' Row 1 already exists, so this abbreviation edit is saved as a
                             ' change to it rather than as an addition.
                             ProgramHost.TypeInCell(g, 1, "Abbrev", "PURCH")
                             ' Row 2 is made current so that Delete Line removes it, and OK
                             ' answers the delete confirmation.
                             g.CurrentCell = g.Rows(2).Cells("Description")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbDeleteLine.PerformClick()
                             frm.tsbSave.PerformClick()
                             ' Each record starts with the four-character category followed by its
                             ' description, and the abbreviation sits at 0-based positions 64 to
                             ' 79. The deleted row is the one whose record started with UNUS.
                             Assert.Contains(Rows("M_PERS_SC_CAT"), Function(r) r.StartsWith("MILIMILITARY SERVICE"))
                             Assert.Contains(Rows("M_PERS_SC_CAT"), Function(r) r.StartsWith("PURCPURCHASED SERVICE") AndAlso r.Substring(64, 16).Trim = "PURCH")
                             Assert.DoesNotContain(Rows("M_PERS_SC_CAT"), Function(r) r.StartsWith("UNUS"))
                             ' The grid still shows three rows, because one line was added and one
                             ' was deleted.
                             Assert.Equal(3, g.RowCount)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub SCCategoryRefusesADuplicateCategory()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim frm As frmMFSCCat = CType(ProgramHost.OpenNode("MFSCCAT"), frmMFSCCat)
                             frm.tsbAddLine.PerformClick()
                             ' ELIG repeats an existing category, so Save is refused with a
                             ' message and the table keeps its three records. The form is then
                             ' closed without saving.
                             ProgramHost.TypeInCell(frm.grdMain, 3, "Category", "ELIG")
                             ProgramHost.TypeInCell(frm.grdMain, 3, "Description", "AGAIN")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbSave.PerformClick()
                             Assert.Equal("You cannot have multiple categories that are the same.", ProgramHost.DialogTexts.Last())
                             Assert.Equal(3, Rows("M_PERS_SC_CAT").Count)
                             CloseUnsaved(frm)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub SCTypeListsAddsChangesAndDeletes()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim frm As frmMFSCType = CType(ProgramHost.OpenNode("MFSCTYPE"), frmMFSCType)
                             Dim g As TELTANORGridNET = frm.grdMain
                             Assert.Equal(3, g.RowCount)
                             frm.tsbAddLine.PerformClick()
                             ' The new line gets a type, a description, category PURC and use flag
                             ' C. In addition, row 0's description is changed and row 1 is
                             ' deleted.
                             ProgramHost.TypeInCell(g, 3, "Type", "MILI")
                             ProgramHost.TypeInCell(g, 3, "Description", "MILITARY SERVICE")
                             ProgramHost.TypeInCell(g, 3, "Category", "PURC")
                             ProgramHost.TypeInCell(g, 3, "UseFlag", "C")
                             ProgramHost.TypeInCell(g, 0, "Description", "REGULAR SERVICE CREDIT")
                             g.CurrentCell = g.Rows(1).Cells("Description")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbDeleteLine.PerformClick()
                             frm.tsbSave.PerformClick()
                             ' In each record the type fills the first four characters and the
                             ' description follows. The category sits at 0-based positions 80 to
                             ' 83 and the use flag at position 88.
                             Assert.Contains(Rows("M_PERS_SC_TYPE"), Function(r) r.StartsWith("MILIMILITARY SERVICE") AndAlso r.Substring(80, 4) = "PURC" AndAlso r(88) = "C"c)
                             Assert.Contains(Rows("M_PERS_SC_TYPE"), Function(r) r.StartsWith("REG REGULAR SERVICE CREDIT"))
                             ' AIR is the type of the deleted row.
                             Assert.DoesNotContain(Rows("M_PERS_SC_TYPE"), Function(r) r.StartsWith("AIR "))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub SCTypeSavesAgainAfterAThreeLetterActualType()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.AnswerDialogs()
                             Dim frm As frmMFSCType = CType(ProgramHost.OpenNode("MFSCTYPE"), frmMFSCType)
                             frm.tsbAddLine.PerformClick()
                             ProgramHost.TypeInCell(frm.grdMain, 3, "Type", "PRTL")
                             ProgramHost.TypeInCell(frm.grdMain, 3, "Description", "PARTIAL SERVICE")
                             ' TypeActual gets three letters, which are stored at 0-based
                             ' positions 84 to 87 padded with one space.
                             ProgramHost.TypeInCell(frm.grdMain, 3, "TypeActual", "AIR")
                             frm.tsbSave.PerformClick()
                             ' A second edit and save on the same form must succeed after the
                             ' first save.
                             ProgramHost.TypeInCell(frm.grdMain, 0, "Description", "REGULAR SERVICE CREDIT")
                             frm.tsbSave.PerformClick()
                             ' No message may be shown during either save.
                             Assert.Empty(ProgramHost.DialogTexts)
                             Assert.Contains(Rows("M_PERS_SC_TYPE"), Function(r) r.StartsWith("PRTLPARTIAL SERVICE") AndAlso r.Substring(84, 4) = "AIR ")
                             Assert.Contains(Rows("M_PERS_SC_TYPE"), Function(r) r.StartsWith("REG REGULAR SERVICE CREDIT"))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub SCUseTypeListsAddsChangesAndDeletes()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim frm As frmMFUseType = CType(ProgramHost.OpenNode("MFUSETY"), frmMFUseType)
                             Dim g As TELTANORGridNET = frm.grdMain
                             ' Two rows are shown for the district that is selected when the form
                             ' opens.
                             Assert.Equal(2, g.RowCount)
                             frm.tsbAddLine.PerformClick()
                             ProgramHost.TypeInCell(g, 2, "Type", "SICK")
                             ProgramHost.TypeInCell(g, 2, "AccessFlag", "X")
                             ProgramHost.TypeInCell(g, 0, "AccessFlag", "X")
                             g.CurrentCell = g.Rows(1).Cells("AccessFlag")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbDeleteLine.PerformClick()
                             frm.tsbSave.PerformClick()
                             ' Records start with the three-digit district and the type padded to
                             ' four characters, and the access flag sits at 0-based position 14.
                             ' After one line is added and one deleted, there are two records.
                             Dim t As List(Of String) = Rows("D_PERS_SC_USE_TY")
                             Assert.Equal(2, t.Count)
                             Assert.Contains(t, Function(r) r.StartsWith("001SICK") AndAlso r(14) = "X"c)
                             Assert.Contains(t, Function(r) r.StartsWith("001REG ") AndAlso r(14) = "X"c)
                             ' Choosing district 02 reloads the grid, which has no rows there. A
                             ' line saved under that district is stored with the prefix 002.
                             frm.qcboDistricts.SelectedItem = "02"
                             Assert.Equal(0, g.RowCount)
                             frm.tsbAddLine.PerformClick()
                             ProgramHost.TypeInCell(g, 0, "Type", "SICK")
                             ProgramHost.TypeInCell(g, 0, "AccessFlag", "I")
                             frm.tsbSave.PerformClick()
                             Assert.Contains(Rows("D_PERS_SC_USE_TY"), Function(r) r.StartsWith("002SICK") AndAlso r(14) = "I"c)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub SCUseTypeRefusesATypeAlreadyListed()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim frm As frmMFUseType = CType(ProgramHost.OpenNode("MFUSETY"), frmMFUseType)
                             frm.tsbAddLine.PerformClick()
                             ' AIR is already listed for this district, so Save is refused and the
                             ' existing AIR record stays as it was.
                             ProgramHost.TypeInCell(frm.grdMain, 2, "Type", "AIR")
                             ProgramHost.TypeInCell(frm.grdMain, 2, "AccessFlag", "I")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbSave.PerformClick()
                             Assert.Equal("You cannot have multiple types that are the same.", ProgramHost.DialogTexts.Last())
                             Assert.Contains(Rows("D_PERS_SC_USE_TY"), Function(r) r.StartsWith("001AIR 001AIR X"))
                             CloseUnsaved(frm)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub SCMapListsAddsChangesAndDeletes()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim frm As frmMFSCMap = CType(ProgramHost.OpenNode("MFSCMAP"), frmMFSCMap)
                             Dim g As TELTANORGridNET = frm.grdMain
                             Assert.Equal(2, g.RowCount)
                             ' Map types are shown as the code padded to five characters, followed
                             ' by a dash and a description.
                             Assert.Equal("BC   - Bonus Code", g.Rows(1).Cells("MapType").FormattedValue)
                             ' An edit is opened and closed on row 0's MapType cell without
                             ' anything being typed.
                             g.CurrentCell = g.Rows(0).Cells("MapType")
                             g.BeginEdit(True)
                             g.EndEdit()
                             frm.tsbAddLine.PerformClick()
                             ProgramHost.TypeInCell(g, 2, "MapType", "BC")
                             ProgramHost.TypeInCell(g, 2, "BonusCode", "MASTER")
                             ProgramHost.TypeInCell(g, 2, "RepType", "SICK")
                             ' The trailing space is kept so the value fills the four-character
                             ' rep-type field.
                             ProgramHost.TypeInCell(g, 0, "RepType", "AIR ")
                             g.CurrentCell = g.Rows(1).Cells("RepType")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbDeleteLine.PerformClick()
                             frm.tsbSave.PerformClick()
                             Dim t As List(Of String) = Rows("D_PERS_SC_MAP")
                             Assert.Equal(2, t.Count)
                             ' Records start with the district, the map type padded to three
                             ' characters and then the bonus code or pay type. The rep type sits
                             ' at 0-based positions 25 to 28.
                             Assert.Contains(t, Function(r) r.StartsWith("001BC  MASTER") AndAlso r.Substring(25, 4) = "SICK")
                             Assert.Contains(t, Function(r) r.StartsWith("001PT  REG") AndAlso r.Substring(25, 4) = "AIR ")
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub SCMapRefusesAMissingPayTypeAndShowsItsReadOnlyNode()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim frm As frmMFSCMap = CType(ProgramHost.OpenNode("MFSCMAP"), frmMFSCMap)
                             ' Inspect appears among the status panel texts as soon as the node
                             ' opens.
                             Assert.Contains("Inspect", StatusTexts(frm))
                             frm.tsbAddLine.PerformClick()
                             ' A PT line is entered without a pay type, so Save is refused and the
                             ' table stays at two records.
                             ProgramHost.TypeInCell(frm.grdMain, 2, "MapType", "PT")
                             ProgramHost.TypeInCell(frm.grdMain, 2, "RepType", "SICK")
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             frm.tsbSave.PerformClick()
                             Assert.Equal("You must enter a Pay Type when the Map Type is PT.", ProgramHost.DialogTexts.Last())
                             Assert.Equal(2, Rows("D_PERS_SC_MAP").Count)
                             CloseUnsaved(frm)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

End Class
