' Stand-in for the framework's M_PERS_SC_CAT record (RETSYS): a PERS service-credit category.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure M_PERS_SC_CAT
        Public PsccCategory As String
        Public PsccDesc As String
        Public PsccAbbr As String
        Public PsccAuditId As String
        Public PsccAuditDate As Date
        Public PsccAuditTime As Integer

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_PERS_SC_CAT), "PsccCategory 4, PsccDesc 60, PsccAbbr 16, PsccAuditId 4, PsccAuditDate 8, PsccAuditTime 8")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_PERS_SC_CAT
            Return _Layout.Parse(Of M_PERS_SC_CAT)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
