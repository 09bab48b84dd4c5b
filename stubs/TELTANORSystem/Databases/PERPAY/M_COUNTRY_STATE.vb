' Stand-in for the framework's M_COUNTRY_STATE record (PERPAY): a state or country code.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_COUNTRY_STATE
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public Code As String
        Public Kind As String
        Public Name As String
        Public NameAbbr As String
        Public AuditId As String
        Public AuditDate As Date
        Public AuditTime As Integer

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_COUNTRY_STATE), "Code 2, Kind 2, Name 30, NameAbbr 8, AuditId 4, AuditDate 8, AuditTime 8")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_COUNTRY_STATE
            Return _Layout.Parse(Of M_COUNTRY_STATE)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
