' Stand-in for the framework's D_PERS_SC_MAP record (RETSYS): a district's mapping of a pay type or bonus
' code (map type and value) to a PERS service-credit type.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_PERS_SC_MAP
        Public PscmDmvkDiNo As String
        Public PscmDmvkMapType As String
        Public PscmDmvkMapValue As String
        Public PscmDiNo As String
        Public PscmDmkDiNo As String
        Public PscmDmkMapType As String
        Public PscmRepType As String
        Public PscmAuditId As String
        Public PscmAuditDate As Date
        Public PscmAuditTime As Integer

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_PERS_SC_MAP), "PscmDmvkDiNo 3, PscmDmvkMapType 4, PscmDmvkMapValue 8, PscmDiNo 3, PscmDmkDiNo 3, PscmDmkMapType 4, PscmRepType 4, PscmAuditId 4, PscmAuditDate 8, PscmAuditTime 8")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_PERS_SC_MAP
            Return _Layout.Parse(Of D_PERS_SC_MAP)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
