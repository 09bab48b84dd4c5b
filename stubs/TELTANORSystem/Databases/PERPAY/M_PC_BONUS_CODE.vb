' Stand-in for the framework's M_PC_BONUS_CODE record (PERPAY): a position-control bonus code of a
' district and year.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure M_PC_BONUS_CODE
        Implements TELTANORSystem.TELTANORNetBase.IMasterfileRetriever

        Public MpbDiNo As String
        Public MpbYrNo As String
        Public MpbCode As String
        Public MpbName As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_PC_BONUS_CODE), "MpbDiNo 2, MpbYrNo 2, MpbCode 6, MpbName 30")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_PC_BONUS_CODE
            Return _Layout.Parse(Of M_PC_BONUS_CODE)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
