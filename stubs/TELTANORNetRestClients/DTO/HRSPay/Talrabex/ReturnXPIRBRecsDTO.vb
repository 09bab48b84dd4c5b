' Stand-in for the REST client's XPIR B record; it is the QSSNetRestClients twin's type too, so one record serves frmXPIR00 and frmXPIREditB.
Namespace TELTANORNetRestClients.DTO.HRSPay.Talrabex

    Public Class ReturnXPIRBRecsDTO
        Inherits QSSNetRestClients.DTO.HRSPay.Talrabex.ReturnXPIRBRecsDTO
    End Class
End Namespace
