' Stand-in for the framework's DISTRICT record (PERPAY): a district.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure DISTRICT
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public No As String
        Public Name As String
        Public YrNo As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(DISTRICT), "No 2, Name 30, YrNo 2")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As DISTRICT
            Return _Layout.Parse(Of DISTRICT)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
