' Stand-in for the framework's D_UT_RET_MASTER record (RETSYS): an employee's Utah retirement name.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_UT_RET_MASTER
        Public UtrmDiNo As String
        Public UtrmSsn As String
        Public UtrmSsn0 As String
        Public UtrmLastName As String
        Public UtrmFirstName As String
        Public UtrmMidInit As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_UT_RET_MASTER), "UtrmDiNo 3, UtrmSsn 9, UtrmSsn0 1, UtrmLastName 16, UtrmFirstName 16, UtrmMidInit 2")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_UT_RET_MASTER
            Return _Layout.Parse(Of D_UT_RET_MASTER)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
