' Stand-in for the REST client's XPIR C record as stored: the sent fields and the audit stamp.
Namespace TELTANORNetRestClients.DTO.HRSPay.Talrabex

    Public Class ReturnXPIRCRecsDTO
        Inherits SendXPIRCRecsDTO
        Public Property AuditId As String
        Public Property AuditDateTime As Date?
    End Class
End Namespace
