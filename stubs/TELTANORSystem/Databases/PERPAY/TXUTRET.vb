' Stand-in for the framework's TXUTRET record (PERPAY): a Utah retirement rate table: its rates and ten
' retirement-system rows, whose rates are text with a decimal point.
Namespace TELTANORSystem.Databases.PERPAY

    Public Structure TXUTRET
        Public TxutretEffDate As Date
        Public TxutretCeRate As Decimal
        Public TxutretCrRate As Decimal
        Public TxutretNeRate As Decimal
        Public TxutretNrRate As Decimal
        Public TxutretNr401kRate As Decimal
        Public TxutretRateTableValid As String
        Public TxutretComment As String
        Public TxutretAuditId As String
        Public TxutretAuditDate As Date
        Public TxutretAuditTime As Integer
        Public TxutretXRs() As String
        Public TxutretXSded() As String
        Public TxutretXEeRate() As String
        Public TxutretXBoRate() As String
        Public TxutretXErRate() As String
        Public TxutretX401kRate() As String
        Public TxutretX457Rate() As String
        Public TxutretXOthRate() As String
        Public TxutretXFund() As String
        Public TxutretXUsrsType() As String
        Public TxutretXEeTs() As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(TXUTRET), "TxutretEffDate 8, TxutretCeRate 7.4, TxutretCrRate 7.4, TxutretNeRate 7.4, TxutretNrRate 7.4, TxutretNr401kRate 7.4, TxutretRateTableValid 1, TxutretComment 60, TxutretAuditId 4, TxutretAuditDate 8, TxutretAuditTime 8, TxutretXRs 2*10, TxutretXSded 4*10, TxutretXEeRate 8*10, TxutretXBoRate 8*10, TxutretXErRate 8*10, TxutretX401kRate 8*10, TxutretX457Rate 8*10, TxutretXOthRate 8*10, TxutretXFund 4*10, TxutretXUsrsType 1*10, TxutretXEeTs 1*10")

        Public Sub New(ByVal init As Object)
            TxutretXRs = New String(9) {}
            TxutretXSded = New String(9) {}
            TxutretXEeRate = New String(9) {}
            TxutretXBoRate = New String(9) {}
            TxutretXErRate = New String(9) {}
            TxutretX401kRate = New String(9) {}
            TxutretX457Rate = New String(9) {}
            TxutretXOthRate = New String(9) {}
            TxutretXFund = New String(9) {}
            TxutretXUsrsType = New String(9) {}
            TxutretXEeTs = New String(9) {}
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As TXUTRET
            Return _Layout.Parse(Of TXUTRET)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
