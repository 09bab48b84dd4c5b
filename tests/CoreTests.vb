Imports SolteZa

''' <summary>Part B: the core jobs from the program's start.</summary>
Public Class CoreTests

    <Fact>
    Public Sub LogOnTakesTheSoftwareDateFromTheServer()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Assert.Equal(#12/15/2026#, modGlobal._SoftwareDate)
                             Assert.Equal("01", EntryPoint._mainForm.cboDistricts.Text)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub SearchFindsEmployeesAndSelectsOne()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             With EntryPoint._mainForm
                                 .txtSearch.Text = "garcia"
                                 .btnSearch.PerformClick()
                                 Assert.Equal(1, .grdResults.Rows.Count)
                                 Assert.Equal("GARCIA, MARIA L", .grdResults.Rows(0).Cells("Name").Value)
                                 Assert.Equal("***-**-6789", .grdResults.Rows(0).Cells("ID").Value)
                                 Assert.Equal("123456789", .SelectedEmployee.SSN)
                                 .chkTerminated.Checked = True
                                 .btnSearch.PerformClick()
                                 Assert.Equal(2, .grdResults.Rows.Count)
                                 .txtSearch.Text = " "
                                 .btnSearch.PerformClick()
                                 Assert.Equal("Enter a value to search for.", .GetStatusMessage())
                             End With
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub

    <Fact>
    Public Sub GetEmployeeReadsTheEmployeeRecords()
        ProgramHost.OnUI(Sub()
                             ProgramHost.StartProgram()
                             Dim emp As Employee = Employee.GetEmployee(EntryPoint._MySocketProxy, "010123456789")
                             Assert.Equal("GARCIA", Trim(emp.LastName))
                             Assert.Equal(#4/12/1980#, emp.DOB)
                             Assert.True(emp.HasNameHistory)
                             ProgramHost.CloseProgram()
                         End Sub)
    End Sub
End Class
