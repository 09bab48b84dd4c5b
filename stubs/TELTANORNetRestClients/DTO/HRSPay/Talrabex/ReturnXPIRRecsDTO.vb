' Stand-in for the REST client's answer to /XPIR/GetXPIRRecs: the pay headers found and the employee's A/B/C/D records under them.
Namespace TELTANORNetRestClients.DTO.HRSPay.Talrabex

    Public Class ReturnXPIRRecsDTO
        Public Property returnXPIRHdrRecsDTO As New List(Of ReturnXPIRHdrRecsDTO)
        Public Property returnXPIRARecsDTOs As New List(Of ReturnXPIRARecsDTO)
        Public Property returnXPIRBRecsDTOs As New List(Of ReturnXPIRBRecsDTO)
        Public Property returnXPIRCRecsDTOs As New List(Of ReturnXPIRCRecsDTO)
        Public Property returnXPIRDRecsDTOs As New List(Of ReturnXPIRDRecsDTO)
    End Class
End Namespace
