Imports System.Reflection
Imports SolteZa

Public Class PartDTests

    ''' <summary>Starts the program, selects GARCIA and opens the node's screen.</summary>
    Private Shared Function Open(Of T As Form)(ByVal node As String) As T
        ProgramHost.StartProgram()
        ProgramHost.SelectEmployee("123456789")
        Dim f As T = CType(ProgramHost.OpenNode(node), T)
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Raises a control event handler of the form as the control would.</summary>
    Private Shared Sub Raise(ByVal f As Form, ByVal handler As String)
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
    End Sub

    Private Shared Function Rows(ByVal table As String) As List(Of String)
        Return EntryPoint._HRServer.Table(table).Where(Function(r) r.Contains("123456789")).ToList()
    End Function

    ''' <summary>Runs act on the dialog of type T once it is shown (the caller then opens it modally).</summary>
    Private Shared Sub WhenShown(Of T As Form)(ByVal act As Action(Of T))
        Dim tm As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim d As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible)
                                If d Is Nothing Then Return
                                tm.Stop()
                                act(d)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Closes the program; prompts its closing screens show are not kept for the next test.</summary>
    Private Shared Sub Finish()
        ProgramHost.CloseProgram()
        ProgramHost.DialogTexts.Clear()
    End Sub

    ''' <summary>The text of the screen's status message panel.</summary>
    Private Shared Function Status(ByVal f As Form) As String
        Return f.Controls.OfType(Of StatusStrip)().SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)()).First(Function(i) i.Name = "MessagePanel").Text
    End Function

    <Fact>
    Public Sub RetirementControlLoadsEditsSavesAndAsksBeforeClosing()
        ProgramHost.OnUI(Sub()
                             Dim f As frmCARTCTL = Open(Of frmCARTCTL)("CARTCTL")
                             Assert.Equal("TEACHER GRADE 3", f.qtbPositionName.Text)
                             Assert.Equal("01", f.qcbRetSysMemberCode.SelectedValue)
                             Assert.Equal("REGPAY", f.qgPayrollCodes.Rows(0).Cells(0).Value)
                             ' Add OVTIME in the edit dialog, remove REGPAY, save.
                             WhenShown(Of frmCARTCTLEdit)(Sub(d)
                                                              d.qcbPseudo.SelectedIndex = d.qcbPseudo.FindString("OVTIME")
                                                              d.tsbSaveClose.PerformClick()
                                                          End Sub)
                             f.tsbAddRow.PerformClick()
                             Assert.Equal(2, f.qgPayrollCodes.Rows.Count)
                             Assert.Equal("OVTIME", f.qgPayrollCodes.Rows(1).Cells(0).Value.ToString.Trim)
                             f.qgPayrollCodes.CurrentCell = f.qgPayrollCodes.Rows(0).Cells(0)
                             f.tsbDeleteRow.PerformClick()
                             f.tsbSave.PerformClick()
                             Dim stored As String = Rows("RCACONTROL").Single()
                             Assert.Contains("OVTIME", stored)
                             Assert.DoesNotContain("REGPAY", stored)
                             ' A member code without OVTIME marks the row pink.
                             f.qcbRetSysMemberCode.SelectedValue = "02"
                             Raise(f, "qcbRetSysMemberCode_SelectionChangeCommitted")
                             Assert.Equal(Drawing.Color.Pink, f.qgPayrollCodes.Rows(0).DefaultCellStyle.BackColor)
                             ' Closing with that change unsaved asks first; Yes stays.
                             ProgramHost.AnswerDialogs(DialogResult.Yes)
                             f.tsbClose.PerformClick()
                             Assert.Contains("changes", ProgramHost.DialogTexts.Single())
                             Assert.False(f.IsDisposed)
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
                             f.btnSelect.PerformClick()
                             Assert.Equal(2, f.grdMain.RowCount)
                             Assert.Contains("22.50", f.txtDistTotal.Text)
                             Assert.Contains("27.50", f.txtAllTotal.Text)
                             Assert.Contains("002", f.lblOtherDist.Text)
                             f.grdMain.CurrentCell = f.grdMain.Rows(0).Cells(1)
                             f.tsbDeleteRow.PerformClick()
                             f.tsbSave.PerformClick()
                             Assert.Equal(2, Rows("D_RCA_ACCUM").Count)
                             Assert.Contains("001", Rows("D_RCA_ACCUM").First(Function(r) r.StartsWith("001")))
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub AppointmentsAddRemoveDeleteAllAndSave()
        ProgramHost.OnUI(Sub()
                             Dim f As frmCARTAI = Open(Of frmCARTAI)("CARTAI")
                             Assert.Equal(1, f.qgDetails.Rows.Count)
                             f.qdpEffDate1.DateOnScreen = New Date(2026, 1, 5)
                             f.qtbApptID1.Text = "2000000002"
                             f.tsbAddRow.PerformClick()
                             Assert.Equal(2, f.qgDetails.Rows.Count)
                             f.tsbSaveAndStay.PerformClick()
                             Assert.Equal(2, Rows("D_PERS_APPT").Count)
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
                             Assert.Contains("8099999999", Rows("D_PERS_ID_XREF").Single())
                             Dim m As frmCARTMR87 = CType(ProgramHost.OpenNode("CARTMR87"), frmCARTMR87)
                             Assert.Equal(1, m.grdMain.Rows.Count)
                             m.tsbReported.PerformClick()
                             Assert.Equal("0042", m.grdMain.Rows(0).Cells("Batch").Value.ToString.Trim)
                             m.tsbReported.PerformClick()
                             m.grdMain.Rows(0).Cells("LastName").Value = "GARCIA-LEE"
                             m.tsbSaveAndStay.PerformClick()
                             Assert.Contains("GARCIA-LEE", Rows("D_MR87_TRANS").Single(Function(r) Mid(r, 58, 1) <> "R"))
                             Finish()
                         End Sub)
    End Sub

    <Fact>
    Public Sub CalSTRSMasterShowsAndSavesTheName()
        ProgramHost.OnUI(Sub()
                             Dim f As frmCALSTRSRetMaster = Open(Of frmCALSTRSRetMaster)("CALSTRSRM")
                             Assert.Equal("GARCIA", f.qtxtLastName.Text.Trim)
                             f.qtxtLastName.Text = "GARCIA LOPEZ"
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             f.tsbSave.PerformClick()
                             Assert.Contains("Update Succeeded", ProgramHost.DialogTexts.Single())
                             Assert.Contains("GARCIA LOPEZ", Rows("RET_CA_MASTER_STRS").Single())
                             Finish()
                         End Sub)
    End Sub
End Class
