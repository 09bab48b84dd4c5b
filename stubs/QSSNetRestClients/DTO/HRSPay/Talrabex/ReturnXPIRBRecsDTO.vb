' Stand-in for the QSS REST client's XPIR B record as stored: the sent fields and the audit stamp (base of the TELTANORNetRestClients twin).
Namespace QSSNetRestClients.DTO.HRSPay.Talrabex

    Public Class ReturnXPIRBRecsDTO
        Inherits SendXPIRBRecsDTO
        Public Property AuditId As String
        Public Property AuditDateTime As Date?
    End Class
End Namespace
