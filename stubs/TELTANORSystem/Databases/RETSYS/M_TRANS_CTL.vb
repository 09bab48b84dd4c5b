' Stand-in for the framework's M_TRANS_CTL record (RETSYS): a reporting period's transaction control
' (status O/C/R), keyed by retirement system, year and month.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure M_TRANS_CTL
        Public MtcRetSystem As String
        Public MtcRepYear As String
        Public MtcRepMonth As String
        Public MtcStatus As String
        Public MtcDateOpened As Date
        Public MtcDateClosed As Date
        Public MtcDateReopened As Date
        Public MtcAuditId As String
        Public MtcAuditDate As Date
        Public MtcAuditTime As Integer

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(M_TRANS_CTL), "MtcRetSystem 2, MtcRepYear 4, MtcRepMonth 2, MtcStatus 1, MtcDateOpened 8, MtcDateClosed 8, MtcDateReopened 8, MtcAuditId 4, MtcAuditDate 8, MtcAuditTime 8")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As M_TRANS_CTL
            Return _Layout.Parse(Of M_TRANS_CTL)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
