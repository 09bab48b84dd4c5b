' Stand-in for the framework's D_UT_RET_DETAIL record (RETSYS): a Utah retirement detail line of an
' employee.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_UT_RET_DETAIL
        Public UtrdDiNo As String
        Public UtrdSsn As String
        Public UtrdSsn0 As String
        Public UtrdRepYear As String
        Public UtrdRepMonth As String
        Public UtrdWrNo As String
        Public UtrdSeqNo As Integer
        Public UtrdSsn02 As String
        Public UtrdSsn2 As String
        Public UtrdRetSystem As String
        Public UtrdRetAcctCode As String
        Public UtrdServYear As String
        Public UtrdServMonth As String
        Public UtrdRetPayCode As String
        Public UtrdPayGross As Decimal
        Public UtrdAdjGross As Decimal
        Public UtrdTaxGross As Decimal
        Public UtrdRetContCode As String
        Public UtrdRetContAmt As Decimal
        Public UtrdBoContAmt As Decimal
        Public UtrdRetTsAmt As Decimal
        Public UtrdRate As Decimal
        Public UtrdUnits As Decimal
        Public UtrdVdNo As String
        Public UtrdFund As String
        Public UtrdEeTs As String
        Public UtrdUsrsType As String
        Public UtrdExemptFlag As String
        Public UtrdOther401k As String
        Public UtrdAuditId As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_UT_RET_DETAIL), "UtrdDiNo 3, UtrdSsn 9, UtrdSsn0 1, UtrdRepYear 2, UtrdRepMonth 2, UtrdWrNo 8, UtrdSeqNo 2, UtrdSsn02 1, UtrdSsn2 9, UtrdRetSystem 2, UtrdRetAcctCode 2, UtrdServYear 2, UtrdServMonth 2, UtrdRetPayCode 2, UtrdPayGross 11.2, UtrdAdjGross 11.2, UtrdTaxGross 11.2, UtrdRetContCode 2, UtrdRetContAmt 9.2, UtrdBoContAmt 9.2, UtrdRetTsAmt 9.2, UtrdRate 9.4, UtrdUnits 7.2, UtrdVdNo 4, UtrdFund 4, UtrdEeTs 1, UtrdUsrsType 1, UtrdExemptFlag 1, UtrdOther401k 1, UtrdAuditId 4")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_UT_RET_DETAIL
            Return _Layout.Parse(Of D_UT_RET_DETAIL)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
