' Stand-in for the framework's D_RET_AZ_MASTER record (RETSYS): an employee's Arizona retirement name.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_RET_AZ_MASTER
        Public DrmDiNo As String
        Public DrmSsn As String
        Public DrmLastName As String
        Public DrmFirstName As String
        Public DrmMidInit As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_RET_AZ_MASTER), "DrmDiNo 3, DrmSsn 9, DrmLastName 16, DrmFirstName 16, DrmMidInit 2")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_RET_AZ_MASTER
            Return _Layout.Parse(Of D_RET_AZ_MASTER)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
