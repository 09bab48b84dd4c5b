' Stand-in for the framework's D_RET_AZ_DETAIL record (RETSYS): an Arizona retirement detail line of an
' employee.
Namespace TELTANORSystem.Databases.RETSYS

    Public Structure D_RET_AZ_DETAIL
        Public AzrdDiNo As String
        Public AzrdSsn As String
        Public AzrdRepYear As String
        Public AzrdRepPayroll As String
        Public AzrdDatePeriodEnd As Date
        Public AzrdWrNo As String
        Public AzrdSeqNo As Integer
        Public AzrdContractNo As String
        Public AzrdPayGross As Decimal
        Public AzrdEmpeRetAmt As Decimal
        Public AzrdEmprRetAmt As Decimal
        Public AzrdEmpeLtdAmt As Decimal
        Public AzrdEmprLtdAmt As Decimal
        Public AzrdACRAmt As Decimal
        Public AzrdRtwType As String
        Public AzrdHoursWorked As Decimal
        Public AzrdPayType As Integer
        Public AzrdEmpType As Integer
        Public AzrdAuditId As String

        Private Shared ReadOnly _Layout As New StandIn.RecordLayout(GetType(D_RET_AZ_DETAIL), "AzrdDiNo 3, AzrdSsn 9, AzrdRepYear 2, AzrdRepPayroll 2, AzrdDatePeriodEnd 8, AzrdWrNo 8, AzrdSeqNo 2, AzrdContractNo 8, AzrdPayGross 11.2, AzrdEmpeRetAmt 11.2, AzrdEmprRetAmt 11.2, AzrdEmpeLtdAmt 11.2, AzrdEmprLtdAmt 11.2, AzrdACRAmt 11.2, AzrdRtwType 1, AzrdHoursWorked 6.2, AzrdPayType 2, AzrdEmpType 2, AzrdAuditId 4")

        Public Sub New(ByVal init As Object)
        End Sub

        Public Function FromString(ByVal s As String, Optional ByVal serverDataType As String = "") As D_RET_AZ_DETAIL
            Return _Layout.Parse(Of D_RET_AZ_DETAIL)(s)
        End Function

        Public Function AsString(Optional ByVal serverDataType As String = "") As String
            Return _Layout.Format(Me)
        End Function

        Public Shared Function GetSize(Optional ByVal serverDataType As String = "") As Integer
            Return _Layout.Size
        End Function
    End Structure
End Namespace
