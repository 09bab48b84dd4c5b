''' <summary>
''' The pool of employees the data forms step through (first, previous, next, last) and the Window
''' menu actions on the open data forms. A data form is an open form with a CurrentEmployee
''' property (Employee.EMP_DATA); employees are matched as Employee matches them, by SSN.
''' </summary>
Public Module EmployeeLoader

#Region "Member Variables"
    ''' <summary>
    ''' The employees of the main form's search results, in grid order; Nothing before a search.
    ''' </summary>
    Public EmployeePoolArray() As Employee

    ''' <summary>
    ''' Distance between cascaded data forms.
    ''' </summary>
    Private Const CASCADE_OFFSET As Integer = 30
#End Region

#Region "Window Menu Actions"
    Public Sub ShowAllDataFormsForEmployee(ByVal emp As Employee)
        ApplyToDataForms(emp, True, AddressOf ShowDataForm)
    End Sub

    Public Sub ShowAllDataFormsForOtherEmployees(ByVal emp As Employee)
        ApplyToDataForms(emp, False, AddressOf ShowDataForm)
    End Sub

    Public Sub MinimizeAllDataFormsForEmployee(ByVal emp As Employee)
        ApplyToDataForms(emp, True, Sub(f As Form) f.WindowState = FormWindowState.Minimized)
    End Sub

    Public Sub MinimizeAllDataFormsForOtherEmployees(ByVal emp As Employee)
        ApplyToDataForms(emp, False, Sub(f As Form) f.WindowState = FormWindowState.Minimized)
    End Sub

    Public Sub CloseAllDataFormsForEmployee(ByVal emp As Employee)
        ApplyToDataForms(emp, True, Sub(f As Form) f.Close())
    End Sub

    Public Sub CloseAllDataFormsForOtherEmployees(ByVal emp As Employee)
        ApplyToDataForms(emp, False, Sub(f As Form) f.Close())
    End Sub

    ''' <summary>
    ''' Cascades every open data form from the top left of the screen's working area.
    ''' </summary>
    Public Sub RearrangeDataForms()
        Dim pt As Point = Screen.PrimaryScreen.WorkingArea.Location
        For Each kvp As KeyValuePair(Of Form, Employee) In GetDataForms()
            ShowDataForm(kvp.Key)
            kvp.Key.Location = pt
            pt.Offset(CASCADE_OFFSET, CASCADE_OFFSET)
        Next
    End Sub
#End Region

#Region "Utility Procedures and Functions"
    ''' <summary>
    ''' Runs the action on each data form whose employee is (sameEmployee) or is not emp.
    ''' </summary>
    Private Sub ApplyToDataForms(ByVal emp As Employee, ByVal sameEmployee As Boolean, ByVal action As Action(Of Form))
        For Each kvp As KeyValuePair(Of Form, Employee) In GetDataForms()
            If (kvp.Value = emp) = sameEmployee Then action(kvp.Key)
        Next
    End Sub

    Private Sub ShowDataForm(ByVal f As Form)
        If f.WindowState = FormWindowState.Minimized Then f.WindowState = FormWindowState.Normal
        f.Show()
        f.BringToFront()
    End Sub

    ''' <summary>
    ''' The open forms that have a CurrentEmployee, with that employee. A copy, so the caller may
    ''' close forms while walking it.
    ''' </summary>
    Private Function GetDataForms() As List(Of KeyValuePair(Of Form, Employee))
        Dim forms As New List(Of KeyValuePair(Of Form, Employee))
        For Each f As Form In Application.OpenForms
            Try
                Dim dataForm As Object = f
                Dim ed As Employee.EMP_DATA = dataForm.CurrentEmployee
                forms.Add(New KeyValuePair(Of Form, Employee)(f, Employee.FromStructure(ed)))
            Catch ex As Exception
                'not a data form
            End Try
        Next
        Return forms
    End Function
#End Region

End Module
