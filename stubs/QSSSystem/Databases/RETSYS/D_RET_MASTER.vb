' Stand-in for the QSS framework's D_RET_MASTER record (RETSYS): an employee's CalPERS retirement name,
' keyed by SSN and district, in the TELTANOR twin's layout.
Namespace QSSSystem.Databases.RETSYS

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

        ' The program passes these between its QSS and TELTANOR parts: both twins share one layout.
        Public Shared Widening Operator CType(ByVal r As TELTANORSystem.Databases.RETSYS.D_RET_MASTER) As D_RET_MASTER
            Return _Layout.Parse(Of D_RET_MASTER)(r.AsString())
        End Operator

        Public Shared Widening Operator CType(ByVal r As D_RET_MASTER) As TELTANORSystem.Databases.RETSYS.D_RET_MASTER
            Dim t As TELTANORSystem.Databases.RETSYS.D_RET_MASTER = Nothing
            Return t.FromString(r.AsString())
        End Operator
    End Structure
End Namespace
