' Stand-in for the REST client's XPIR C record sent to /XPIR/UpdateXPIRC/.
Namespace TELTANORNetRestClients.DTO.HRSPay.Talrabex

    Public Class SendXPIRCRecsDTO
        Public Property DiNo As Integer
        Public Property Ssn As Integer
        Public Property Id As Integer
        Public Property YrNo As Integer
        Public Property WrNo As Integer
        Public Property SeqNo As Integer
        Public Property Rfu As String
        Public Property Filler As String
        Public Property CurCode As String
        Public Property VdNo As String
        Public Property Amount As Decimal
        Public Property DateStart As Date?
        Public Property DateEnd As Date?
    End Class
End Namespace
