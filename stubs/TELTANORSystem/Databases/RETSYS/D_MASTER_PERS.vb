' Stand-in for the framework's D_MASTER_PERS record (RETSYS): a CalPERS retiree master line, keyed by SSN.
' Year-month fields (RmpRfu, RmpRetireeEffRp) are yymm on MPE and yyyymm otherwise; the district is 2 or 3
' wide.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_MASTER_PERS
        Public RmpSsn As String
        Public RmpSsn0 As String
        Public RmpDiNo As String
        Public RmpRepYear As String
        Public RmpRepMonth As String
        Public RmpLastName As String
        Public RmpFirstName As String
        Public RmpMid As String
        Public RmpRfu As String
        Public RmpAuditId As String
        Public RmpAuditDate As Date
        Public RmpAuditTime As Integer
        Public RmpRetireeCovCode() As String
        Public RmpRetireeEffRp() As String
        Public RmpRetireeFlag() As String
        Public RmpMiscFlag() As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_MASTER_PERS), "RmpSsn 9, RmpSsn0 1, RmpDiNo 3, RmpRepYear 2, RmpRepMonth 2, RmpLastName 30, RmpFirstName 30, RmpMid 30, RmpRfu 6, RmpAuditId 4, RmpAuditDate 8, RmpAuditTime 8")
        Private Shared ReadOnly _LayoutMPE As New StandIn.RecordLayout(GetType(D_MASTER_PERS), "RmpSsn 9, RmpSsn0 1, RmpDiNo 2, RmpRepYear 2, RmpRepMonth 2, RmpLastName 30, RmpFirstName 30, RmpMid 30, RmpRfu 4, RmpAuditId 4, RmpAuditDate 8, RmpAuditTime 8")

        Public Sub New(ByVal init As Object)
            RmpRetireeCovCode = New String(3) {}
            RmpRetireeEffRp = New String(3) {}
            RmpRetireeFlag = New String(3) {}
            RmpMiscFlag = New String(19) {}
        End Sub

        ' The arrays follow the layout's fields, each as count x width characters.
        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_MASTER_PERS
            Dim l As StandIn.RecordLayout = Layout(serverDataType)
            Dim r As D_MASTER_PERS = l.Parse(Of D_MASTER_PERS)(s)
            Dim p As Integer = l.Size
            r.RmpRetireeCovCode = Cut(s, p, 6, 4)
            r.RmpRetireeEffRp = Cut(s, p, If(serverDataType = "MPE", 4, 6), 4)
            r.RmpRetireeFlag = Cut(s, p, 1, 4)
            r.RmpMiscFlag = Cut(s, p, 1, 20)
            Return r
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return Layout(serverDataType).Format(Me) & Join(RmpRetireeCovCode, 6, 4) & Join(RmpRetireeEffRp, If(serverDataType = "MPE", 4, 6), 4) & Join(RmpRetireeFlag, 1, 4) & Join(RmpMiscFlag, 1, 20)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return Layout(serverDataType).Size + 48 + If(serverDataType = "MPE", 4, 6) * 4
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

        Private Shared Function Layout(ByVal serverDataType As String) As StandIn.RecordLayout
            Return If(serverDataType = "MPE", _LayoutMPE, _Layout)
        End Function
    End Structure
End Namespace
