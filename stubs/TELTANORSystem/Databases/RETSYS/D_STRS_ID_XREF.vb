' Stand-in for the framework's D_STRS_ID_XREF record (RETSYS): STRS ID cross reference of an SSN.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_STRS_ID_XREF
        Public SxrfSsn As String
        Public SxrfSsn0 As String
        Public SxrfStrsId As String
        Public SxrfAuditId As String
        Public SxrfAuditDate As Date
        Public SxrfAuditTime As Integer

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_STRS_ID_XREF), "SxrfSsn 9, SxrfSsn0 1, SxrfStrsId 10, SxrfAuditId 4, SxrfAuditDate 8, SxrfAuditTime 8")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_STRS_ID_XREF
            Return _Layout.Parse(Of D_STRS_ID_XREF)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
