' Stand-in for the framework's M_EMP_EMER_DATA record (PERPAY): an employee's emergency data, here its ten
' immunization codes and dates, keyed like PER_PAY.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_EMP_EMER_DATA
        Public DiSsn As String
        Public Ssn As Integer
        Public ImmunizeCodes() As String
        Public ImmuDates() As Date

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_EMP_EMER_DATA), "DiSsn 2, Ssn 10, ImmunizeCodes 4*10, ImmuDates 8*10")

        Public Sub New(ByVal init As Object)
            ImmunizeCodes = New String(9) {}
            ImmuDates = New Date(9) {}
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_EMP_EMER_DATA
            Return _Layout.Parse(Of M_EMP_EMER_DATA)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
