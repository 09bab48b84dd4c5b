Imports SolteZa

''' <summary>Part H: STRS data, STRS ID, F496 import, Qlipboard, reporting-period control.</summary>
Public Class PartHTests

    Private Shared Function Table(ByVal name As String) As List(Of String)
        Return EntryPoint._HRServer.Table(name)
    End Function

    Private Shared Function Period(ByVal retsys As String, ByVal yyyymm As String) As String
        Return Table("M_TRANS_CTL").Single(Function(r) r.StartsWith(retsys & yyyymm))
    End Function

    ''' <summary>Opens STRS data for GARCIA on fiscal 2027, month ID 05 (open), as a user would pick it.</summary>
    Private Shared Function OpenStrsData() As FrmSTRSData
        ProgramHost.SelectEmployee("123456789")
        Dim frm As FrmSTRSData = CType(ProgramHost.OpenNode("STRSDATA"), FrmSTRSData)
        frm.qtxtYear.Text = "2027"
        frm.qcboMonth.SelectedIndex = 4
        LoadSTRSMonthIDCombo(frm.qcboMonthID, 4)
        frm.qcboMonthID.SelectedIndex = 0
        frm.tsbSearch.PerformClick()
        Return frm
    End Function

    Private Shared Function Rows(ByVal frm As FrmSTRSData) As List(Of DataGridViewRow)
        Return frm.qgRetTrans.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow AndAlso CStr(r.Cells("colWrNo").Value) <> "").ToList()
    End Function

    <Fact>
    Public Sub StrsDataSearchesEditsCopiesSavesAndSteps()
        PartGTests.Run(Sub()
                           Dim frm As FrmSTRSData = OpenStrsData()
                           Assert.Equal("Open", frm.qlRTStatus.Text)
                           Assert.Equal(2, Rows(frm).Count)
                           Assert.Equal("00001234", Rows(frm)(0).Cells("colWrNo").Value)
                           Rows(frm)(0).Cells("colRetGross").Value = "4600.00"
                           frm.qgRetTrans.CurrentCell = Rows(frm)(1).Cells("colStatus")
                           frm.tsbCopyRow.PerformClick()
                           ProgramHost.AnswerDialogs(DialogResult.OK)
                           frm.tsbSave.PerformClick()
                           Assert.Equal("Update Succeeded", ProgramHost.DialogTexts.Single())
                           Dim mine = Table("D_STRS_TRANS").Where(Function(r) r.StartsWith("001123456789")).ToList()
                           Assert.Equal(3, mine.Count)
                           Assert.Contains(mine, Function(r) Mid(r, 18, 4) = "0001" AndAlso Mid(r, 87, 9) = "000460000")
                           Assert.Contains(mine, Function(r) Mid(r, 18, 4) = "0003" AndAlso Mid(r, 35, 8) = "00001235")
                           Assert.Equal(3, Rows(frm).Count)
                           frm.tsmOutputGrid.PerformClick()
                           frm.tsbPrintForm.PerformClick()
                           EmployeeLoader.EmployeePoolArray = {New Employee("01", "123456789"), New Employee("01", "987654321")}
                           frm.tsbLast.PerformClick()
                           Assert.Equal("987654321", frm.CurrentEmployee.SSN)
                           Assert.Equal("00001236", Rows(frm).Single().Cells("colWrNo").Value)
                           frm.tsbFirst.PerformClick()
                           Assert.Equal("123456789", frm.CurrentEmployee.SSN)
                           frm.mnuQlipboard.PerformClick()
                           Dim q As frmSTRSQlipboard = Application.OpenForms.OfType(Of frmSTRSQlipboard)().Single()
                           Assert.Equal(2, q.grdMain.RowCount)
                           EmployeeLoader.EmployeePoolArray = Nothing
                       End Sub)
    End Sub

    <Fact>
    Public Sub StrsDataRefusesARowWithoutAWarrantAndSavesNothing()
        PartGTests.Run(Sub()
                           Dim frm As FrmSTRSData = OpenStrsData()
                           Rows(frm)(0).Cells("colWrNo").Value = ""
                           Rows(frm)(0).Cells("colRetGross").Value = "1.00"
                           Dim before As List(Of String) = Table("D_STRS_TRANS").ToList()
                           ProgramHost.AnswerDialogs(DialogResult.OK)
                           frm.tsbSaveClose.PerformClick()
                           Assert.Contains("Warrant # is required.", ProgramHost.DialogTexts.Single())
                           Assert.Equal(before, Table("D_STRS_TRANS"))
                           Assert.True(frm.Visible)
                       End Sub)
    End Sub

    <Fact>
    Public Sub StrsIdIsChangedRefusedWhenInUseAndDeleted()
        PartGTests.Run(Sub()
                           ProgramHost.SelectEmployee("123456789")
                           Dim frm As frmSTRSId = CType(ProgramHost.OpenNode("STRSID"), frmSTRSId)
                           Assert.Equal("1002003004", frm.qtbId.Text)
                           frm.qtbId.Text = "9998887776"
                           ProgramHost.AnswerDialogs(DialogResult.OK)
                           frm.tsbSaveAndStay.PerformClick()
                           Assert.Equal("ID 9998887776 is already in use by another employee", ProgramHost.DialogTexts.Single())
                           frm.qtbId.Text = "1112223334"
                           frm.tsbSaveAndStay.PerformClick()
                           Assert.Contains(Table("D_STRS_ID_XREF"), Function(r) r.StartsWith("12345678901112223334HRUS"))
                           frm.tsbRefresh.PerformClick()
                           Assert.Equal("1112223334", frm.qtbId.Text)
                           ProgramHost.AnswerDialogs(DialogResult.Yes)
                           frm.tsbDelete.PerformClick()
                           Assert.DoesNotContain(Table("D_STRS_ID_XREF"), Function(r) r.StartsWith("123456789"))
                           Assert.Equal("", frm.qtbId.Text)
                       End Sub)
    End Sub

    <Fact>
    Public Sub TransCtlClosesAnOpenPeriod()
        PartGTests.Run(Sub()
                           Dim frm As frmTransCtl = CType(ProgramHost.OpenNode("TRANSCTL"), frmTransCtl)
                           frm.qtxtYear.Text = "2027"
                           frm.qcboMonth.SelectedIndex = frm.qcboMonth.Items.Cast(Of Object)().ToList().FindIndex(Function(i) i.ToString.StartsWith("05"))
                           PartGTests.Pump(Function() frm.qlStatus.Text = "Open")
                           frm.tsbSave.PerformClick()
                           PartGTests.Pump(Function() frm.qlStatus.Text = "Closed")
                           Assert.Equal("Closed", frm.qlStatus.Text)
                           Assert.Equal("C", Mid(Period("01", "202705"), 9, 1))
                           Assert.Equal(Today.ToString("yyyyMMdd"), Mid(Period("01", "202705"), 18, 8))
                       End Sub)
    End Sub

    <Fact>
    Public Sub TransCtlAllFiltersAndMovesTickedPeriodsAStep()
        PartGTests.Run(Sub()
                           Dim frm As frmTransCtlAllSTRS = CType(ProgramHost.OpenNode("TRANSALL"), frmTransCtlAllSTRS)
                           frm.qtxtYear.Text = "2027"
                           frm.tsbSearch.PerformClick()
                           PartGTests.Pump(Function() frm.qgDetails.Rows.Cast(Of DataGridViewRow)().Any(Function(r) "Open".Equals(r.Cells("colStatus").Value)))
                           frm.qchkShowClosed.Checked = False
                           Dim visible = frm.qgDetails.Rows.Cast(Of DataGridViewRow)().Where(Function(r) r.Visible).ToList()
                           Assert.DoesNotContain(visible, Function(r) ("" & CStr(r.Cells("colStatus").Value)).StartsWith("C"))
                           For Each r As DataGridViewRow In frm.qgDetails.Rows
                               Dim m As String = "" & CStr(r.Cells("colMonthID").Value)
                               If m.StartsWith("04") OrElse m.StartsWith("06") Then r.Cells("colChangeStatus").Value = True
                           Next
                           ProgramHost.AnswerDialogs(DialogResult.OK)
                           frm.tsbSave.PerformClick()
                           Assert.Equal("Saved: 2 records", ProgramHost.DialogTexts.Single())
                           Assert.Equal("R", Mid(Period("01", "202704"), 9, 1))
                           Assert.Equal("O", Mid(Period("01", "202706"), 9, 1))
                       End Sub)
    End Sub

    <Fact>
    Public Sub TransCtlAllRefusesToSaveForAnotherYearThanTheGrid()
        PartGTests.Run(Sub()
                           Dim frm As frmTransCtlAllSTRS = CType(ProgramHost.OpenNode("TRANSALL"), frmTransCtlAllSTRS)
                           frm.qtxtYear.Text = "2027"
                           frm.tsbSearch.PerformClick()
                           PartGTests.Pump(Function() frm.qgDetails.Rows.Cast(Of DataGridViewRow)().Any(Function(r) "Open".Equals(r.Cells("colStatus").Value)))
                           frm.qgDetails.Rows(0).Cells("colChangeStatus").Value = True
                           frm.qtxtYear.Text = "2028"
                           Dim before As List(Of String) = Table("M_TRANS_CTL").ToList()
                           frm.tsbSave.PerformClick()
                           Assert.Equal(before, Table("M_TRANS_CTL"))
                           Assert.Empty(ProgramHost.DialogTexts)
                       End Sub)
    End Sub
End Class
