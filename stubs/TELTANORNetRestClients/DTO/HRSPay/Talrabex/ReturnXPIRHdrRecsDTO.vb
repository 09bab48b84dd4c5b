' Stand-in for the REST client's XPIR header (one pay run, keyed by Id and YrNo).
Namespace TELTANORNetRestClients.DTO.HRSPay.Talrabex

    Public Class ReturnXPIRHdrRecsDTO
        Public Property Id As Integer
        Public Property YrNo As Integer
        Public Property DatePaid As Date
        Public Property PayName As String
        Public Property ProcessedDate As Date?
    End Class
End Namespace
