Imports SolteZa

Public Class PartFTests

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
        Return CType(frm.GetType().GetProperty(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).GetValue(frm, Nothing), T)
    End Function

    <Fact>
    Public Sub PersDataSearchesAndSavesTheEmployeesTransactions()
        ProgramHost.OnUI(Sub()
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             Dim frm As frmPERSData = OpenPersData()
                             Assert.Equal("11 - November", frm.qcboMonthID.Text)
                             Assert.Equal("4250.00", Format(CDec(frm.qgRetTrans.Rows(0).Cells("colRetGross").Value), "0.00"))
                             frm.qgRetTrans.Rows(0).Cells("colUnits").Value = "2.00"
                             frm.tsbSave.PerformClick()
                             Application.DoEvents()
                             Assert.Contains("Update Succeeded", ProgramHost.DialogTexts)
                             Dim saved As TELTANORSystem.Databases.RETSYS.D_PERS_TRANS = Nothing
                             Assert.Equal(2D, saved.FromString(EntryPoint._HRServer.Table("D_PERS_TRANS").First(Function(r) Mid(r, 18, 4) = "0001")).DptUnits)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersDataRefusesASaveWithoutANumericCoverageCode()
        ProgramHost.OnUI(Sub()
                             ProgramHost.AnswerDialogs(DialogResult.OK)
                             Dim frm As frmPERSData = OpenPersData()
                             Dim before As String = String.Join("|", EntryPoint._HRServer.Table("D_PERS_TRANS"))
                             frm.qgRetTrans.Rows(0).Cells("colPersCoverageCode").Value = "ABC"
                             frm.tsbSave.PerformClick()
                             Application.DoEvents()
                             Assert.Contains(ProgramHost.DialogTexts, Function(t) t.Contains("Coverage code is always required"))
                             Assert.Equal(before, String.Join("|", EntryPoint._HRServer.Table("D_PERS_TRANS")))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersEmpInfoShowsTheCalPersIdAndMasterRows()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             ProgramHost.AnswerDialogs()
                             Dim frm As frmPERSEmpInfo = CType(ProgramHost.OpenNode("PERSEMP"), frmPERSEmpInfo)
                             Application.DoEvents()
                             Assert.Equal("4455667788", Trim(Member(Of Control)(frm, "qtbId").Text))
                             Assert.Equal(1, Member(Of DataGridView)(frm, "grdRetMaster").Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub PersDeveloperVariantOpensForTheEmployee()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             ProgramHost.SelectEmployee("123456789")
                             ProgramHost.AnswerDialogs()
                             Dim frm As Form = ProgramHost.OpenNode("PERSDEV")
                             Application.DoEvents()
                             Assert.IsType(Of frmPERSData_Developer)(frm)
                             Console.WriteLine("dev " & String.Join("|", ProgramHost.DialogTexts))
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

End Class
