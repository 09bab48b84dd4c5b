' Stand-in for the framework's D_PERS_ID_XREF record (RETSYS): PERS ID cross reference of an SSN.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_PERS_ID_XREF
        Public PxrfSsn As String
        Public PxrfSsn0 As String
        Public PxrfPersId As String
        Public PxrfAuditId As String
        Public PxrfAuditDate As Date
        Public PxrfAuditTime As Integer

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_PERS_ID_XREF), "PxrfSsn 9, PxrfSsn0 1, PxrfPersId 10, PxrfAuditId 4, PxrfAuditDate 8, PxrfAuditTime 8")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_PERS_ID_XREF
            Return _Layout.Parse(Of D_PERS_ID_XREF)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
