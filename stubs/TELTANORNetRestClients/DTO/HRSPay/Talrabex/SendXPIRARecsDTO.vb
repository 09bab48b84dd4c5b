' Stand-in for the REST client's XPIR A record sent to /XPIR/UpdateXPIRA/.
Namespace TELTANORNetRestClients.DTO.HRSPay.Talrabex

    Public Class SendXPIRARecsDTO
        Public Property DiNo As Integer
        Public Property Ssn As Integer
        Public Property Id As Integer
        Public Property YrNo As Integer
        Public Property WrNo As Integer
        Public Property Rfu As String
        Public Property Name As String
        Public Property Sex As String
        Public Property TransCode As String
        Public Property BirthDate As Date?
        Public Property DatePerStart As Date?
        Public Property DatePerEnd As Date?
    End Class
End Namespace
