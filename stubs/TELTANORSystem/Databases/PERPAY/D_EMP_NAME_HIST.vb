' Stand-in for the framework's D_EMP_NAME_HIST record (PERPAY): an earlier name of an employee, keyed like
' PER_PAY.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure D_EMP_NAME_HIST
        Public DiSsn As String
        Public Ssn As Integer
        Public LastName As String
        Public FirstName As String
        Public MidInit As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_EMP_NAME_HIST), "DiSsn 2, Ssn 10, LastName 30, FirstName 30, MidInit 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_EMP_NAME_HIST
            Return _Layout.Parse(Of D_EMP_NAME_HIST)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
