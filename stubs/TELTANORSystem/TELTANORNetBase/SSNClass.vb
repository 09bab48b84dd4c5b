' Stand-in for the framework's SSN helper: the employee reference shown beside the name on the forms'
' status strips (the SSN masked to its last four digits, and the external reference number).
Namespace TELTANORSystem.TELTANORNetBase

    Public Class SSNClass

        ''' <summary>
        ''' Fills values(0) with the masked SSN ("***-**-6789") and values(1) with the external reference
        ''' of employee, any record with SSN and ExtRef fields (the program's Employee.EMP_DATA).
        ''' </summary>
        Public Sub GetSSN_ExtRef(ByVal employee As Object, ByVal values() As String)
            Dim ssn As String = Trim(CStr(employee.SSN))
            values(0) = If(ssn.Length >= 4, "***-**-" & Right(ssn, 4), "")
            Try
                values(1) = Trim(CStr(employee.ExtRef))
            Catch ex As MissingMemberException
                values(1) = ""
            End Try
        End Sub
    End Class
End Namespace
