' Stand-in for the framework's D_RET_MASTER record (RETSYS): an employee's CalPERS retirement name, keyed
' by SSN and district (the program reads it by position: SSN 1-9, district 10-12, last 13-22,
' first 23-30, middle 31-32, status 33).
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_RET_MASTER
        Public DrmDiNo As String
        Public DrmSsn As String
        Public DrmStatus As String
        Public DrmSsn0 As String
        Public DrmLastName As String
        Public DrmFirstName As String
        Public DrmMidInit As String
        Public DrmAuditId As String
        Public DrmAuditDate As Date
        Public DrmAuditTime As Integer

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_RET_MASTER), "DrmSsn 9, DrmDiNo 3, DrmLastName 10, DrmFirstName 8, DrmMidInit 2, DrmStatus 1, DrmAuditId 4, DrmAuditDate 8, DrmAuditTime 8, DrmSsn0 1")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_RET_MASTER
            Return _Layout.Parse(Of D_RET_MASTER)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
