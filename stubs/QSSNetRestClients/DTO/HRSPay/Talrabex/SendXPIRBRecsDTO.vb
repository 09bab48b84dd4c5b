' Stand-in for the QSS REST client's XPIR B record sent to /XPIR/UpdateXPIRB/.
Namespace QSSNetRestClients.DTO.HRSPay.Talrabex

    Public Class SendXPIRBRecsDTO
        Public Property DiNo As Integer
        Public Property Ssn As Integer
        Public Property Id As Integer
        Public Property YrNo As Integer
        Public Property WrNo As Integer
        Public Property SeqNo As Integer
        Public Property DSeqNo As Integer
        Public Property Rfu As String
        Public Property Filler As String
        Public Property MiscFlag07 As String
        Public Property MiscFlag08 As String
        Public Property MiscFlag09 As String
        Public Property MiscFlag10 As String
        Public Property DateStart As Date?
        Public Property DateEnd As Date?
        Public Property JobClass As String
        Public Property TypeCD As String
        Public Property EarnType As String
        Public Property EarnTransCode As String
        Public Property PayBasis As String
        Public Property SessionType As String
        Public Property Units As Decimal
        Public Property PayRate As Decimal
        Public Property EarnAmount As Decimal
        Public Property EarningMonths As Decimal
        Public Property RetPlanCode As String
        Public Property RetAnnualBase As Decimal
        Public Property RetEarnAmount As Decimal
        Public Property RetStatus As String
        Public Property SubInd As String
        Public Property RetSpecInd As String
        Public Property Percentage As Decimal
    End Class
End Namespace
