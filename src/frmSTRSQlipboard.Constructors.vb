Partial Class frmSTRSQlipboard

    ''' <summary>Opened from the tree: the main window's selected employee.</summary>
    Public Sub New()
        Me.New(EntryPoint._mainForm.SelectedEmployee)
    End Sub

    ''' <summary>The employee whose appointments are listed.</summary>
    Public Sub New(ByVal CurrEmp As Employee.EMP_DATA)
        InitializeComponent()
        _CurrentEmployee = CurrEmp
    End Sub
End Class
