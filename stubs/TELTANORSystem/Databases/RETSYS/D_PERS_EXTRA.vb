' Stand-in for the framework's D_PERS_EXTRA record (RETSYS): extra PERS data of an SSN (only its audit
' stamp is read).
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_PERS_EXTRA
        Public RpeSsn As String
        Public RpeAuditId As String
        Public RpeAuditDate As Date
        Public RpeAuditTime As Integer

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_PERS_EXTRA), "RpeSsn 9, RpeAuditId 4, RpeAuditDate 8, RpeAuditTime 8")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_PERS_EXTRA
            Return _Layout.Parse(Of D_PERS_EXTRA)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
