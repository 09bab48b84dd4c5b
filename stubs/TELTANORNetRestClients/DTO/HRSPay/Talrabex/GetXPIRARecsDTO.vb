' Stand-in for the REST client's XPIR search (the query string of /XPIR/GetXPIRRecs): an employee and a year or date-paid range.
Namespace TELTANORNetRestClients.DTO.HRSPay.Talrabex

    Public Class GetXPIRARecsDTO
        Public Property Ssn As Integer
        Public Property DiNo As Integer
        Public Property YrNoFrom As Integer?
        Public Property YrNoTo As Integer?
        Public Property DatePaidFrom As Date?
        Public Property DatePaidTo As Date?
    End Class
End Namespace
