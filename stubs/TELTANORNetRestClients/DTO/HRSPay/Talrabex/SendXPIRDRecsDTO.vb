' Stand-in for the REST client's XPIR D record sent to /XPIR/UpdateXPIRD/.
Namespace TELTANORNetRestClients.DTO.HRSPay.Talrabex

    Public Class SendXPIRDRecsDTO
        Public Property DiNo As Integer
        Public Property Ssn As Integer
        Public Property Id As Integer
        Public Property YrNo As Integer
        Public Property WrNo As Integer
        Public Property SeqNo As Integer
        Public Property Rfu As String
        Public Property Filler As String
        Public Property MiscFlag06 As String
        Public Property MiscFlag07 As String
        Public Property MiscFlag08 As String
        Public Property MiscFlag09 As String
        Public Property MiscFlag10 As String
        Public Property EffDate As Date?
        Public Property RetEffDate As Date?
        Public Property JobClass As Decimal?
        Public Property JobStatus As String
        Public Property EarningMonths As Decimal
        Public Property PayBasis As String
        Public Property PayRate As Decimal
        Public Property Percentage As Decimal
        Public Property RetAnnualBase As Decimal
        Public Property RetPERSCaseStatus As String
        Public Property RetPlanCode As String
        Public Property RetSpecInd As String
        Public Property RetStatus As String
    End Class
End Namespace
