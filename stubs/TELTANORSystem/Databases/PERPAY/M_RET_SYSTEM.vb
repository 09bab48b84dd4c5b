' Stand-in for the framework's M_RET_SYSTEM record (PERPAY): a retirement system.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_RET_SYSTEM
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public MrsCode As String
        Public MrsName As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_RET_SYSTEM), "MrsCode 2, MrsName 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_RET_SYSTEM
            Return _Layout.Parse(Of M_RET_SYSTEM)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
