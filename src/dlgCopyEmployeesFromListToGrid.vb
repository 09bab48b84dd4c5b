''' <summary>
''' Lets the user check some of the given employees (the employee list editor takes the checked
''' employees of the main window's grid into its list).
''' </summary>
Public Class dlgCopyEmployeesFromListToGrid
    Inherits Form

    Friend clbEmployees As New CheckedListBox With {.Dock = DockStyle.Fill, .CheckOnClick = True}
    Friend WithEvents OK_Button As New Button With {.Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
    Friend WithEvents Cancel_Button As New Button With {.Text = "Cancel", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.Cancel}
    Private _Employees As Employee.EMP_DATA() = {}

    Public Sub New()
        Text = "Select Employees"
        ClientSize = New Size(360, 300)
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = OK_Button
        CancelButton = Cancel_Button
        Controls.AddRange(New Control() {clbEmployees, OK_Button, Cancel_Button})
    End Sub

    ''' <summary>The employees checked when the user chose OK; none when cancelled.</summary>
    Public ReadOnly Property SelectedEmployees As Employee.EMP_DATA()
        Get
            If DialogResult <> DialogResult.OK Then Return New Employee.EMP_DATA() {}
            Return clbEmployees.CheckedIndices.Cast(Of Integer)().Select(Function(i) _Employees(i)).ToArray()
        End Get
    End Property

    ''' <summary>Lists the employees (name and ID as the user may see it), all checked when checkAll, and waits for OK or Cancel.</summary>
    Public Sub LaunchEmployeeSelector(ByVal sender As Object, ByVal e As EventArgs, ByVal employees As Employee.EMP_DATA(), ByVal checkAll As Boolean)
        _Employees = employees
        clbEmployees.Items.Clear()
        For Each emp As Employee.EMP_DATA In employees
            clbEmployees.Items.Add(_mainForm.getDisplayNameForGrid(emp) & "   " & _mainForm.EnforceUserSecForGrid(emp, _mainForm._GETEMXByte11, _mainForm._GETEMXByte12), checkAll)
        Next
        ShowDialog()
    End Sub
End Class
