' Stand-in for the framework's D_STRS_TRANS record (RETSYS): a STRS payroll transaction.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_STRS_TRANS
        Public DstDiNo As String
        Public DstSsn As String
        Public DstSsn0 As String
        Public DstRepYear As String
        Public DstRepMonth As String
        Public DstSeqNo As Integer
        Public DstSsn02 As String
        Public DstSsn2 As String
        Public DstStatus As String
        Public DstRetSystem As String
        Public DstWrNo As String
        Public DstMembCode As String
        Public DstRetAcctCode As String
        Public DstRetPayCode As String
        Public DstRetContCode As String
        Public DstCcClassCode As String
        Public DstServBeganDate As Date
        Public DstServEndedDate As Date
        Public DstUnits As Decimal
        Public DstRetBaseSalary As Decimal
        Public DstRetGross As Decimal
        Public DstRetRate As Decimal
        Public DstRetRateNew As Decimal
        Public DstRetContAmt As Decimal
        Public DstBoContRate As Decimal
        Public DstBoContRateNew As Decimal
        Public DstBoContAmt As Decimal
        Public DstCcBaseHours As Decimal
        Public DstHoursPerDay As Decimal
        Public DstExpectPayPeriod As String
        Public DstServiceType As String
        Public DstEarningsType As String
        Public DstTimeBase As String
        Public DstExtValidFlag As String
        Public DstAuditId As String
        Public DstAuditDate As Date
        Public DstAuditTime As Integer
        Public Tag As Object

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_STRS_TRANS), "DstDiNo 3, DstSsn 9, DstSsn0 1, DstRepYear 2, DstRepMonth 2, DstSeqNo 4, DstSsn02 1, DstSsn2 9, DstStatus 1, DstRetSystem 2, DstWrNo 8, DstMembCode 2, DstRetAcctCode 2, DstRetPayCode 2, DstRetContCode 2, DstCcClassCode 2, DstServBeganDate 8, DstServEndedDate 8, DstUnits 9.2, DstRetBaseSalary 9.2, DstRetGross 9.2, DstRetRate 7.4, DstRetRateNew 8.6, DstRetContAmt 9.2, DstBoContRate 7.4, DstBoContRateNew 8.6, DstBoContAmt 9.2, DstCcBaseHours 8.2, DstHoursPerDay 8.2, DstExpectPayPeriod 4, DstServiceType 4, DstEarningsType 4, DstTimeBase 4, DstExtValidFlag 2, DstAuditId 4, DstAuditDate 8, DstAuditTime 8")

        Public Sub New(ByVal init As Object)
            Tag = ""
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_STRS_TRANS
            Return _Layout.Parse(Of D_STRS_TRANS)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
