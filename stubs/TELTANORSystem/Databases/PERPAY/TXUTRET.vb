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

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(TXUTRET), "TxutretEffDate 8, TxutretCeRate 7.4, TxutretCrRate 7.4, TxutretNeRate 7.4, TxutretNrRate 7.4, TxutretNr401kRate 7.4, TxutretRateTableValid 1, TxutretComment 60, TxutretAuditId 4, TxutretAuditDate 8, TxutretAuditTime 8")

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

        ' The arrays follow the layout's fields, each as count x width characters.
        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As TXUTRET
            Dim r As TXUTRET = _Layout.Parse(Of TXUTRET)(s)
            Dim p As Integer = _Layout.Size
            r.TxutretXRs = Cut(s, p, 2, 10)
            r.TxutretXSded = Cut(s, p, 4, 10)
            r.TxutretXEeRate = Cut(s, p, 8, 10)
            r.TxutretXBoRate = Cut(s, p, 8, 10)
            r.TxutretXErRate = Cut(s, p, 8, 10)
            r.TxutretX401kRate = Cut(s, p, 8, 10)
            r.TxutretX457Rate = Cut(s, p, 8, 10)
            r.TxutretXOthRate = Cut(s, p, 8, 10)
            r.TxutretXFund = Cut(s, p, 4, 10)
            r.TxutretXUsrsType = Cut(s, p, 1, 10)
            r.TxutretXEeTs = Cut(s, p, 1, 10)
            Return r
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me) & Join(TxutretXRs, 2, 10) & Join(TxutretXSded, 4, 10) & Join(TxutretXEeRate, 8, 10) & Join(TxutretXBoRate, 8, 10) & Join(TxutretXErRate, 8, 10) & Join(TxutretX401kRate, 8, 10) & Join(TxutretX457Rate, 8, 10) & Join(TxutretXOthRate, 8, 10) & Join(TxutretXFund, 4, 10) & Join(TxutretXUsrsType, 1, 10) & Join(TxutretXEeTs, 1, 10)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size + 600
        End Function

        Private Shared Function Cut(ByVal s As String, ByRef p As Integer, ByVal width As Integer, ByVal count As Integer) As String()
            Dim a(count - 1) As String
            For i As Integer = 0 To count - 1
                a(i) = Mid(s, p + 1, width).PadRight(width)
                p += width
            Next
            Return a
        End Function

        Private Shared Function Join(ByVal a() As String, ByVal width As Integer, ByVal count As Integer) As String
            Dim s As String = ""
            For i As Integer = 0 To count - 1
                s &= (If(a IsNot Nothing AndAlso i < a.Length, a(i), "") & "").PadRight(width).Substring(0, width)
            Next
            Return s
        End Function
    End Structure
End Namespace
