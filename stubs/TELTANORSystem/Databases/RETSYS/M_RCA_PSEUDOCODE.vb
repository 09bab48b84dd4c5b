' Stand-in for the framework's M_RCA_PSEUDOCODE record (RETSYS): an RCA pseudo-code: account/pay/class
' codes, list type, the retirement systems it serves and its pay types.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure M_RCA_PSEUDOCODE
        Public MrpPseudoCode As String
        Public MrpSeqNo As String
        Public MrpAc As String
        Public MrpPc As String
        Public MrpCc As String
        Public MrpListType As String
        Public MrpRs() As String
        Public MrpPayType() As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_RCA_PSEUDOCODE), "MrpPseudoCode 6, MrpSeqNo 2, MrpAc 2, MrpPc 2, MrpCc 2, MrpListType 1, MrpRs 2*10, MrpPayType 4*20")

        Public Sub New(ByVal init As Object)
            MrpRs = New String(9) {}
            MrpPayType = New String(19) {}
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_RCA_PSEUDOCODE
            Return _Layout.Parse(Of M_RCA_PSEUDOCODE)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
