' Stand-in for the QSS framework's M_PAYROLL_MASTER record (PERPAY): an employee's payroll master, keyed
' like PER_PAY.
Namespace QSSSystem.Databases.PERPAY

    Public Structure M_PAYROLL_MASTER
        Public DiSsn As String
        Public Ssn As Integer
        Public PpmRetSystem As String
        Public PpmSecRsNo As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_PAYROLL_MASTER), "DiSsn 2, Ssn 10, PpmRetSystem 2, PpmSecRsNo 2")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_PAYROLL_MASTER
            Return _Layout.Parse(Of M_PAYROLL_MASTER)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
