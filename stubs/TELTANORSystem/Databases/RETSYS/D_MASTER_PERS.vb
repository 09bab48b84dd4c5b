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

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_MASTER_PERS), "RmpSsn 9, RmpSsn0 1, RmpDiNo 3, RmpRepYear 2, RmpRepMonth 2, RmpLastName 30, RmpFirstName 30, RmpMid 30, RmpRfu 6, RmpAuditId 4, RmpAuditDate 8, RmpAuditTime 8, RmpRetireeCovCode 6*4, RmpRetireeEffRp 6*4, RmpRetireeFlag 1*4, RmpMiscFlag 1*20")
        Private Shared ReadOnly _LayoutMPE As New StandIn.RecordLayout(GetType(D_MASTER_PERS), "RmpSsn 9, RmpSsn0 1, RmpDiNo 2, RmpRepYear 2, RmpRepMonth 2, RmpLastName 30, RmpFirstName 30, RmpMid 30, RmpRfu 4, RmpAuditId 4, RmpAuditDate 8, RmpAuditTime 8, RmpRetireeCovCode 6*4, RmpRetireeEffRp 4*4, RmpRetireeFlag 1*4, RmpMiscFlag 1*20")

        Public Sub New(ByVal init As Object)
            RmpRetireeCovCode = New String(3) {}
            RmpRetireeEffRp = New String(3) {}
            RmpRetireeFlag = New String(3) {}
            RmpMiscFlag = New String(19) {}
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_MASTER_PERS
            Return Layout(serverDataType).Parse(Of D_MASTER_PERS)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return Layout(serverDataType).Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return Layout(serverDataType).Size
        End Function

        Private Shared Function Layout(ByVal serverDataType As String) As StandIn.RecordLayout
            Return If(serverDataType = "MPE", _LayoutMPE, _Layout)
        End Function
    End Structure
End Namespace
