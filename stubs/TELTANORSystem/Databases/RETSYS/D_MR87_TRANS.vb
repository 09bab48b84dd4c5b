' Stand-in for the framework's D_MR87_TRANS record (RETSYS): an MR-87 transaction of an employee.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_MR87_TRANS
        Public DmrDiSsn As String
        Public DmrSsn As String
        Public DmrSsn0 As String
        Public DmrBatchNo As String
        Public DmrTransCode As String
        Public DmrLastName As String
        Public DmrFirstName As String
        Public DmrMidInit As String
        Public DmrSex As String
        Public DmrAssignmentFlag As String
        Public DmrBirthDate As Date
        Public DmrEmplDate As Date
        Public DmrStatus As String
        Public DmrSourceId As String
        Public DmrDateCreated As Date
        Public DmrTimeCreated As Integer
        Public DmrDateReported As Date
        Public DmrTimeReported As Integer
        Public DmrStrsResolved As Integer
        Public DmrRfuFlag1 As String
        Public DmrRfuFlag2 As String
        Public DmrRfu As String
        Public DmrAuditId As String
        Public DmrAuditDate As Date
        Public DmrAuditTime As Integer

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_MR87_TRANS), "DmrDiSsn 3, DmrSsn 9, DmrSsn0 1, DmrBatchNo 4, DmrTransCode 2, DmrLastName 10, DmrFirstName 8, DmrMidInit 2, DmrSex 1, DmrAssignmentFlag 1, DmrBirthDate 8, DmrEmplDate 8, DmrStatus 1, DmrSourceId 6, DmrDateCreated 8, DmrTimeCreated 8, DmrDateReported 8, DmrTimeReported 8, DmrStrsResolved 1, DmrRfuFlag1 1, DmrRfuFlag2 1, DmrRfu 10, DmrAuditId 4, DmrAuditDate 8, DmrAuditTime 8")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_MR87_TRANS
            Return _Layout.Parse(Of D_MR87_TRANS)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
