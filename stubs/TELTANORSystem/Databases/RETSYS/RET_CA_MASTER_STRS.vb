' Stand-in for the framework's RET_CA_MASTER_STRS record (RETSYS): an employee's CalSTRS retirement name.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure RET_CA_MASTER_STRS
        Public Ssn As Integer
        Public DiNo As String
        Public LastName As String
        Public FirstName As String
        Public MidInit As String
        Public BirthDate As Date

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(RET_CA_MASTER_STRS), "Ssn 9, DiNo 3, LastName 50, FirstName 50, MidInit 1, BirthDate 8")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As RET_CA_MASTER_STRS
            Return _Layout.Parse(Of RET_CA_MASTER_STRS)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
